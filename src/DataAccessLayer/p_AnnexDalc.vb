Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	Public Class p_AnnexDalc

#Region "Insert Function(s)"

		''' <summary>
		''' Inserts a record into p_Annex table in the database
		''' </summary>
		Public Shared Sub Insert(ByVal p_annex As p_Annex)
			Insert(p_annex, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts a record into p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Inserting </param>
		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByVal connectionStringName As String)
			Insert(p_annex, Nothing, connectionStringName, 0)
		End Sub


		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByRef AnnexId As Integer)
			Insert(p_annex, Nothing, String.Empty, AnnexId)
		End Sub


		''' <summary>
		''' Inserts a record into p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Inserting </param>
		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByVal connectionStringName As String, ByRef AnnexId As Integer)
			Insert(p_annex, Nothing, connectionStringName, AnnexId)
		End Sub


		''' <summary>
		''' Inserts a record into p_Annex table in the database
		''' </summary>
		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction, ByRef AnnexId As Integer)
			Insert(p_annex, transaction, String.Empty, AnnexId)
		End Sub

		''' <summary>
		''' Inserts a record into p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Inserting </param>
		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(p_annex, transaction, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Inserts a record into p_Annex table in the database
		''' </summary>
		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction)
			Insert(p_annex, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts a record into p_Annex table in the database and returns the new AnnexId
		''' </summary>
		'''<param name="transaction" type="DbTransaction">Transaction to insert the record</param>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Inserting </param>
		Public Shared Sub Insert(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AnnexId As Integer)

			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
			Dim cmd As DbCommand
			Dim genParam As Object

			Dim strSqlInsertCommand As StringBuilder = New StringBuilder
			strSqlInsertCommand.Append("insert into p_Annex(")
			strSqlInsertCommand.Append("[SchemePurposeId], [ColTypeId], [Name], [ApplicableDate], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [BaseAnnexId]")
			strSqlInsertCommand.Append(") values( ")
			strSqlInsertCommand.AppendFormat("{0}", database.BuildParameterName("SchemePurposeId"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("ColTypeId"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("Name"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("ApplicableDate"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("SeqNo"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("Status"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			strSqlInsertCommand.AppendFormat(", {0}", database.BuildParameterName("BaseAnnexId"))
			strSqlInsertCommand.Append(")")


			strSqlInsertCommand.Append(" select scope_identity()")

			cmd = database.GetSqlStringCommand(strSqlInsertCommand.ToString())

			If p_annex.SchemePurposeId.HasValue Then
				genParam = p_annex.SchemePurposeId
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("SchemePurposeId"), DbType.Int32, genParam)

			If p_annex.ColTypeId.HasValue Then
				genParam = p_annex.ColTypeId
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ColTypeId"), DbType.Int32, genParam)

			If Not p_annex.Name Is Nothing Then
				genParam = p_annex.Name
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Name"), DbType.String, genParam)

			If p_annex.ApplicableDate.HasValue Then
				genParam = p_annex.ApplicableDate
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ApplicableDate"), DbType.[DateTime], genParam)

			If p_annex.SeqNo.HasValue Then
				genParam = p_annex.SeqNo
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("SeqNo"), DbType.Int32, genParam)

			If Not p_annex.Remarks Is Nothing Then
				genParam = p_annex.Remarks
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, genParam)

			If p_annex.Status.HasValue Then
				genParam = p_annex.Status
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Status"), DbType.Int32, genParam)

			If p_annex.CreatedBy.HasValue Then
				genParam = p_annex.CreatedBy
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, genParam)

			If p_annex.CreatedOn.HasValue Then
				genParam = p_annex.CreatedOn
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.[DateTime], genParam)

			If p_annex.LastModifiedBy.HasValue Then
				genParam = p_annex.LastModifiedBy
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, genParam)

			If p_annex.LastModifiedOn.HasValue Then
				genParam = p_annex.LastModifiedOn
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.[DateTime], genParam)

			If p_annex.BaseAnnexId.HasValue Then
				genParam = p_annex.BaseAnnexId
			Else
				genParam = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("BaseAnnexId"), DbType.Int32, genParam)


			Try
				If transaction Is Nothing Then
					AnnexId = CInt(database.ExecuteScalar(cmd))
				Else
					AnnexId = CInt(database.ExecuteScalar(cmd, transaction))
				End If
				Return
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Sub
#End Region

#Region "Update Function(s)"

		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex) As Integer

			Return Update(p_annex, Nothing, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		''' <param name="transaction">Transaction to Update record(s)</param>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction) As Integer
			Return Update(p_annex, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Updating </param>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(p_annex, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex, ByVal criteria As String) As Integer

			Return Update(p_annex, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Updating</param>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Update(p_annex, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		'''<param name="transaction" type="DbTransaction">Transaction to Update record(s)</param>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(p_annex, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Updates record(s) in p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Updating</param>
		'''<param name="transaction" type="DbTransaction">Transaction to Update record(s)</param>
		''' <returns>Returns the number of records updated in p_Annex table</returns>
		Public Shared Function Update(ByVal p_annex As p_Annex, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
			Dim cmd As DbCommand
			Dim strSqlUpdate As StringBuilder
			strSqlUpdate = New StringBuilder()
			If p_annex.SchemePurposeId.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("SchemePurposeId = {0}", database.BuildParameterName("SchemePurposeId"))
			End If

			If p_annex.ColTypeId.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("ColTypeId = {0}", database.BuildParameterName("ColTypeId"))
			End If

			If p_annex.Name IsNot Nothing Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
			End If

			If p_annex.ApplicableDate.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("ApplicableDate = {0}", database.BuildParameterName("ApplicableDate"))
			End If

			If p_annex.SeqNo.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("SeqNo = {0}", database.BuildParameterName("SeqNo"))
			End If

			If p_annex.Remarks IsNot Nothing Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If

			If p_annex.Status.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("Status = {0}", database.BuildParameterName("Status"))
			End If

			If p_annex.CreatedBy.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If

			If p_annex.CreatedOn.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If

			If p_annex.LastModifiedBy.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If

			If p_annex.LastModifiedOn.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If

			If p_annex.BaseAnnexId.HasValue Then
				If (Not String.IsNullOrEmpty(strSqlUpdate.ToString())) Then
					strSqlUpdate.Append(", ")
				End If

				strSqlUpdate.AppendFormat("BaseAnnexId = {0}", database.BuildParameterName("BaseAnnexId"))
			End If


			If strSqlUpdate.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				strSqlUpdate.AppendFormat("  where  AnnexId = {0}", database.BuildParameterName("AnnexId"))
			Else
				strSqlUpdate.AppendFormat(" where {0}", criteria)
			End If

			strSqlUpdate.Insert(0, "update p_Annex set ")

			cmd = database.GetSqlStringCommand(strSqlUpdate.ToString())

			If p_annex.SchemePurposeId.HasValue Then
				If p_annex.SchemePurposeId.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("SchemePurposeId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("SchemePurposeId"), DbType.Int32, p_annex.SchemePurposeId)
				End If
			End If
			If p_annex.ColTypeId.HasValue Then
				If p_annex.ColTypeId.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("ColTypeId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("ColTypeId"), DbType.Int32, p_annex.ColTypeId)
				End If
			End If
			If p_annex.Name IsNot Nothing Then
				database.AddInParameter(cmd, database.BuildParameterName("Name"), DbType.String, p_annex.Name)
			End If
			If p_annex.ApplicableDate.HasValue Then
				If p_annex.ApplicableDate.Value = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("ApplicableDate"), DbType.DateTime, p_annex.ApplicableDate)
				End If
			End If
			If p_annex.SeqNo.HasValue Then
				If p_annex.SeqNo.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("SeqNo"), DbType.Int32, p_annex.SeqNo)
				End If
			End If
			If p_annex.Remarks IsNot Nothing Then
				database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, p_annex.Remarks)
			End If
			If p_annex.Status.HasValue Then
				If p_annex.Status.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("Status"), DbType.Int32, p_annex.Status)
				End If
			End If
			If p_annex.CreatedBy.HasValue Then
				If p_annex.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, p_annex.CreatedBy)
				End If
			End If
			If p_annex.CreatedOn.HasValue Then
				If p_annex.CreatedOn.Value = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_annex.CreatedOn)
				End If
			End If
			If p_annex.LastModifiedBy.HasValue Then
				If p_annex.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_annex.LastModifiedBy)
				End If
			End If
			If p_annex.LastModifiedOn.HasValue Then
				If p_annex.LastModifiedOn.Value = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_annex.LastModifiedOn)
				End If
			End If
			If p_annex.BaseAnnexId.HasValue Then
				If p_annex.BaseAnnexId.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("BaseAnnexId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("BaseAnnexId"), DbType.Int32, p_annex.BaseAnnexId)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("AnnexId"), DbType.Int32, p_annex.AnnexId)
			End If
			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(cmd)
				Else
					Return database.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "Delete Function(s)"

		''' <summary>
		''' Deletes record(s) from p_Annex table in the database
		''' </summary>
		''' <returns>Returns the number of records deleted from p_Annex table</returns>
		Public Shared Function Delete(ByVal p_annex As p_Annex) As Integer

			Return Delete(p_annex, Nothing, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Deletes record(s) from p_Annex table in the database
		''' </summary>
		''' <param name="transaction">Transaction to Delete record(s)</param>
		''' <returns>Returns the number of records deleted from p_Annex table</returns>
		Public Shared Function Delete(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction) As Integer
			Return Delete(p_annex, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes record(s) from p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for deleting </param>
		''' <returns>Returns the number of records deleted from p_Annex table</returns>
		Public Shared Function Delete(ByVal p_annex As p_Annex, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(p_annex, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes record(s) from p_Annex table in the database
		''' </summary>
		''' <returns>Returns the number of records deleted from p_Annex table</returns>
		Public Shared Function Delete(ByVal criteria As String) As Integer

			Return Delete(Nothing, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Deletes record(s) from p_Annex table in the database
		''' </summary>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Deleting</param>
		''' <returns>Returns the number of records deleted from p_Annex table</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Delete(Nothing, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' Deletes record(s) from p_Annex table in the database
		''' </summary>
		'''<param name="transaction" type="DbTransaction">Transaction to delete record(s)</param>
		''' <returns>Returns the number of records deleted from p_Annex table</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		'''  Delete Command with Transaction and Criteria and Connectionstring
		''' </summary>
		'''<param name="transaction" type="DbTransaction">Transaction to delete record(s)</param>
		'''<param name="connectionStringName" type="String">ConnectionStringName to be used for Deleting </param>
		Public Shared Function Delete(ByVal p_annex As p_Annex, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
			Dim cmd As DbCommand
			Dim strSqlDelete As StringBuilder = New StringBuilder
			strSqlDelete.AppendFormat("delete from p_Annex")

			If String.IsNullOrEmpty(criteria) Then
				strSqlDelete.AppendFormat(" where AnnexId =  {0}", database.BuildParameterName("AnnexId"))
			Else
				strSqlDelete.AppendFormat(" where {0}", criteria)
			End If

			cmd = database.GetSqlStringCommand(strSqlDelete.ToString())
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("AnnexId"), DbType.Int32, p_annex.AnnexId)
			End If
			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(cmd)
				Else
					Return database.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Function

#End Region

#Region "Retrieve Function(s)"

		''' <summary>
		''' Returns list of p_Annex objects matching the search criteria
		''' </summary>
		''' <param name ="criteria" type="string">Criteria to Retrieve p_Annex objects.</param>
		''' <param name ="connectionStringName" type="string">ConnectionStringName to Retrieve p_Annex objects.</param>
		''' <returns>Returns list of p_Annex objects matching the search criteria.</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Annex)

			Dim sqlQuery As String = "select * from p_Annex"
			If (Not String.IsNullOrEmpty(criteria)) Then
				sqlQuery += " where " & criteria
			End If

			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))

			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(database.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not (dataReader Is Nothing) Then
					If (Not dataReader.IsClosed) Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Returns list of p_Annex objects matching the search criteria
		''' </summary>
		''' <returns>Returns list of p_Annex objects matching the search criteria.</returns>
		Public Shared Function Retrieve() As List(Of p_Annex)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Returns list of p_Annex objects matching the search criteria
		''' </summary>
		'''<param name="criteria" type="String">Criteria to Retrieve p_Annex objects</param>
		''' <returns>Returns list of p_Annex objects matching the search criteria.</returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Annex)
			Return Retrieve(criteria, String.Empty)
		End Function



		''' <summary>
		''' Returns p_Annex object matching the key.
		''' </summary>
		''' <param name="connectionStringName">ConnectionStringName to Retrieve records.</param>
		''' <returns>p_Annex object.</returns>
		Public Shared Function RetrieveByKey(ByVal annexid As Integer, ByVal connectionStringName As String) As p_Annex

			Dim p_annexCol As List(Of p_Annex) = Retrieve(String.Format("AnnexId = {0}", annexid), connectionStringName)
			If p_annexCol.Count = 0 Then
				Return Nothing
			End If

			Return p_annexCol(0)

		End Function
		Public Shared Function RetrieveByKey(ByVal annexid As Integer) As p_Annex
			Return RetrieveByKey(annexid, String.Empty)
		End Function


		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Annex)

			Dim p_annexCol As List(Of p_Annex) = New List(Of p_Annex)

			While dataReader.Read()

				Dim p_annex As p_Annex = New p_Annex()

				If (dataReader("AnnexId") IsNot DBNull.Value) Then
					p_annex.AnnexId = CType(dataReader("AnnexId"), Integer)
				End If

				If (dataReader("SchemePurposeId") IsNot DBNull.Value) Then
					p_annex.SchemePurposeId = CType(dataReader("SchemePurposeId"), Integer)
				End If

				If (dataReader("ColTypeId") IsNot DBNull.Value) Then
					p_annex.ColTypeId = CType(dataReader("ColTypeId"), Integer)
				End If

				If (dataReader("Name") IsNot DBNull.Value) Then
					p_annex.Name = CType(dataReader("Name"), String)
				End If

				If (dataReader("ApplicableDate") IsNot DBNull.Value) Then
					p_annex.ApplicableDate = CType(dataReader("ApplicableDate"), DateTime)
				End If

				If (dataReader("SeqNo") IsNot DBNull.Value) Then
					p_annex.SeqNo = CType(dataReader("SeqNo"), Integer)
				End If

				If (dataReader("Remarks") IsNot DBNull.Value) Then
					p_annex.Remarks = CType(dataReader("Remarks"), String)
				End If

				If (dataReader("Status") IsNot DBNull.Value) Then
					p_annex.Status = CType(dataReader("Status"), Integer)
				End If

				If (dataReader("CreatedBy") IsNot DBNull.Value) Then
					p_annex.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If

				If (dataReader("CreatedOn") IsNot DBNull.Value) Then
					p_annex.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If

				If (dataReader("LastModifiedBy") IsNot DBNull.Value) Then
					p_annex.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If

				If (dataReader("LastModifiedOn") IsNot DBNull.Value) Then
					p_annex.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				If (dataReader("BaseAnnexId") IsNot DBNull.Value) Then
					p_annex.BaseAnnexId = CType(dataReader("BaseAnnexId"), Integer)
				End If


				p_annexCol.Add(p_annex)
			End While

			Return p_annexCol

		End Function


		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_Annex)

			Dim counter As Integer
			If dt.Rows.Count = 0 Then Return Nothing
			Dim dr As DataRow
			Dim p_annex As p_Annex
			Dim p_annexColumnInfo As New List(Of p_Annex)
			p_annex = New p_Annex()
			Dim p_annexPropertyInfo() As PropertyInfo = p_annex.GetType().GetProperties()

			For counter = 0 To dt.Rows.Count - 1
				dr = dt.Rows(counter)

				p_annex = New p_Annex()


				For Each propertyInfo As PropertyInfo In p_annexPropertyInfo

					If (dr(propertyInfo.Name) Is DBNull.Value) Then
						propertyInfo.SetValue(p_annex, Nothing, Nothing)
					Else
						propertyInfo.SetValue(p_annex, dr(propertyInfo.Name), Nothing)
					End If

				Next
				p_annexColumnInfo.Add(p_annex)

			Next
			p_annex = Nothing
			p_annexPropertyInfo = Nothing
			Return p_annexColumnInfo
		End Function

		Public Shared Function ToDataTable(ByVal p_annexList As List(Of p_Annex)) As DataTable

			If p_annexList.Count = 0 Then Return Nothing
			Dim p_annexPropertyInfo() As PropertyInfo = p_annexList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim dr As DataRow
			Dim counter As Integer = 0
			For counter = 0 To p_annexPropertyInfo.Length - 1
				Dim propertyInfo As PropertyInfo = p_annexPropertyInfo(counter)
				If propertyInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

				Else
					dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))

				End If
			Next

			For counter = 0 To p_annexList.Count - 1

				Dim p_annex As p_Annex = p_annexList(counter)
				dr = dt.NewRow()


				For Each propertyInfo As PropertyInfo In p_annexPropertyInfo

					If (propertyInfo.GetValue(p_annex, Nothing) Is Nothing) Then
						dr(propertyInfo.Name) = DBNull.Value
					Else

						dr(propertyInfo.Name) = propertyInfo.GetValue(p_annex, Nothing)
					End If

				Next
				dt.Rows.Add(dr)

			Next
			dr = Nothing
			p_annexPropertyInfo = Nothing
			Return dt

		End Function

#End Region

	End Class
End Namespace
