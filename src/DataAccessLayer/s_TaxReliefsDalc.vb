#Region "Namespace Reference"
#Region "System Namespace"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
#End Region

#Region "Microsoft Namespaces"
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

#Region "3Tier Namespaces"
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

#End Region

Namespace DataAccessLayer
	''' <Summary>
	''' This class is used for database operation related to table 's_TaxReliefs'.
	''' </Summary>
	Public Class s_TaxReliefsDalc
#Region "Public Insert Function"
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs)
			Insert(s_taxreliefs, Nothing, String.Empty, 0)
		End Sub
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByVal connectionStringName As String)
			Insert(s_taxreliefs, Nothing, connectionStringName, 0)
		End Sub
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="TaxReliefId">Auto generated Primary Key return from identity/incremental column.</param>

		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByRef TaxReliefId As Integer)
			Insert(s_taxreliefs, Nothing, String.Empty, TaxReliefId)
		End Sub
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="TaxReliefId">Auto generated Primary Key return from identity/incremental column.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByVal connectionStringName As String, ByRef TaxReliefId As Integer)
			Insert(s_taxreliefs, Nothing, connectionStringName, TaxReliefId)
		End Sub
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="TaxReliefId">Auto generated Primary Key return from identity/incremental column.</param>
		''' <param name="transaction">Database transaction.</param>

		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction, ByRef TaxReliefId As Integer)
			Insert(s_taxreliefs, transaction, String.Empty, TaxReliefId)
		End Sub
		''' <summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="transaction">Database transaction.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>
		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(s_taxreliefs, transaction, connectionStringName, 0)
		End Sub
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="transaction">Database transaction.</param>
		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction)
			Insert(s_taxreliefs, transaction, String.Empty, 0)
		End Sub
		''' <Summary>
		''' This function perform insert operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to insert.</param>
		''' <param name="transaction">Database transaction.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>
		''' <param name="TaxReliefId">Auto generated Primary Key return from identity/incremental column.</param>
		Public Overloads Shared Sub Insert(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TaxReliefId As Integer)
			'Create Instance of Database class. 
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim InsertCommand As StringBuilder = New StringBuilder

			'Append Insert Sql.
			InsertCommand.Append("insert into s_TaxReliefs(")
			InsertCommand.Append("[AllowanceDeductionId], [Percentage], [Condition], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			InsertCommand.Append(") values( ")
			InsertCommand.AppendFormat("{0}", db.BuildParameterName("AllowanceDeductionId"))
			InsertCommand.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
			InsertCommand.AppendFormat(", {0}", db.BuildParameterName("Condition"))
			InsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			InsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			InsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			InsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			InsertCommand.Append(")")

			InsertCommand.Append(" select scope_identity()")

			'Create Command object.
			cmd = db.GetSqlStringCommand(InsertCommand.ToString())

			Dim o As Object
			If s_taxreliefs.AllowanceDeductionId.HasValue Then
				o = s_taxreliefs.AllowanceDeductionId.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, o)

			If s_taxreliefs.Percentage.HasValue Then
				o = s_taxreliefs.Percentage.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, o)

			If s_taxreliefs.Condition.HasValue Then
				o = s_taxreliefs.Condition.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Condition"), DbType.Int32, o)

			If s_taxreliefs.CreatedBy.HasValue Then
				o = s_taxreliefs.CreatedBy.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

			If s_taxreliefs.CreatedOn.HasValue AndAlso s_taxreliefs.CreatedOn.Value <> DateTime.MinValue Then
				o = s_taxreliefs.CreatedOn.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

			If s_taxreliefs.LastModifyBy.HasValue Then
				o = s_taxreliefs.LastModifyBy.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, o)

			If s_taxreliefs.LastModifiedOn.HasValue AndAlso s_taxreliefs.LastModifiedOn.Value <> DateTime.MinValue Then
				o = s_taxreliefs.LastModifiedOn.Value
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

			Try
				If transaction Is Nothing Then
					TaxReliefId = CInt(db.ExecuteScalar(cmd))
				Else
					TaxReliefId = CInt(db.ExecuteScalar(cmd, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub
#End Region

#Region "Public Update Fucntion"
		''' <Summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to update.</param>

		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs) As Integer
			Return Update(s_taxreliefs, Nothing, Nothing, String.Empty)
		End Function
		''' <Summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to update.</param>
		''' <param name="transaction">Database transaction.</param>

		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction) As Integer
			Return Update(s_taxreliefs, Nothing, transaction, String.Empty)
		End Function
		''' <Summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to update.</param>
		''' <param name="transaction">Database transaction.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(s_taxreliefs, Nothing, transaction, connectionStringName)
		End Function
		''' <Summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to update.</param>
		''' <param name="criteria">Criteria to update record.</param>

		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs, ByVal criteria As String) As Integer
			Return Update(s_taxreliefs, criteria, Nothing, String.Empty)
		End Function
		''' <Summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to update.</param>
		''' <param name="criteria">Criteria to update record.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(s_taxreliefs, criteria, Nothing, connectionStringName)
		End Function
		''' <Summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to update.</param>
		''' <param name="criteria">Criteria to update record.</param>
		''' <param name="transaction">Database transaction.</param>	

		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(s_taxreliefs, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' This function perform update operation at table 's_TaxReliefs'.
		''' </summary>
		''' <param name="s_taxreliefs">value to update.</param>
		''' <param name="criteria">Criteria to update record.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		''' <param name="transaction">Database transaction.</param>
		Public Overloads Shared Function Update(ByVal s_taxreliefs As s_TaxReliefs, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			'Create Instance of Database class. 
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim UpdateCommand As StringBuilder = New StringBuilder()

			If s_taxreliefs.AllowanceDeductionId.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("AllowanceDeductionId = {0}", db.BuildParameterName("AllowanceDeductionId"))
			End If

			If s_taxreliefs.Percentage.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
			End If

			If s_taxreliefs.Condition.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("Condition = {0}", db.BuildParameterName("Condition"))
			End If

			If s_taxreliefs.CreatedBy.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If s_taxreliefs.CreatedOn.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If s_taxreliefs.LastModifyBy.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If

			If s_taxreliefs.LastModifiedOn.HasValue = True Then
				If Not String.IsNullOrEmpty(UpdateCommand.ToString()) Then
					UpdateCommand.Append(", ")
				End If
				UpdateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If UpdateCommand.Length = 0 Then
				Return 0
			End If

			'Append where Clause.
			If String.IsNullOrEmpty(criteria) Then
				UpdateCommand.AppendFormat("  where  TaxReliefId = {0}", db.BuildParameterName("TaxReliefId"))
			Else
				UpdateCommand.AppendFormat(" where {0}", criteria)
			End If

			UpdateCommand.Insert(0, "update s_TaxReliefs set ")
			'Create Command object.
			cmd = db.GetSqlStringCommand(UpdateCommand.ToString())

			If s_taxreliefs.AllowanceDeductionId.HasValue = True Then
				If s_taxreliefs.AllowanceDeductionId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, s_taxreliefs.AllowanceDeductionId)
				End If
			End If

			If s_taxreliefs.Percentage.HasValue = True Then
				If s_taxreliefs.Percentage.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, s_taxreliefs.Percentage)
				End If
			End If

			If s_taxreliefs.Condition.HasValue = True Then
				If s_taxreliefs.Condition.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Condition"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Condition"), DbType.Int32, s_taxreliefs.Condition)
				End If
			End If

			If s_taxreliefs.CreatedBy.HasValue = True Then
				If s_taxreliefs.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, s_taxreliefs.CreatedBy)
				End If
			End If

			If s_taxreliefs.CreatedOn.HasValue = True Then
				If s_taxreliefs.CreatedOn.Value = Date.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_taxreliefs.CreatedOn)
				End If
			End If

			If s_taxreliefs.LastModifyBy.HasValue = True Then
				If s_taxreliefs.LastModifyBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_taxreliefs.LastModifyBy)
				End If
			End If

			If s_taxreliefs.LastModifiedOn.HasValue = True Then
				If s_taxreliefs.LastModifiedOn.Value = Date.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_taxreliefs.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("TaxReliefId"), DbType.Int32, s_taxreliefs.TaxReliefId)
			End If

			Try
				Dim affectedRows As Integer

				If transaction Is Nothing Then
					affectedRows = db.ExecuteNonQuery(cmd)
				Else
					affectedRows = db.ExecuteNonQuery(cmd, transaction)
				End If

				Return affectedRows
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
#End Region

#Region "Public Delete Function"
		''' <Summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to delete.</param>

		Public Overloads Shared Function Delete(ByVal s_taxreliefs As s_TaxReliefs) As Integer
			Return Delete(s_taxreliefs, Nothing, Nothing, String.Empty)
		End Function
		''' <Summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to delete.</param>
		''' <param name="transaction">Database transaction.</param>

		Public Overloads Shared Function Delete(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction) As Integer
			Return Delete(s_taxreliefs, Nothing, transaction, String.Empty)
		End Function
		''' <Summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="s_taxreliefs">value to delete.</param>
		''' <param name="transaction">Database transaction.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Function Delete(ByVal s_taxreliefs As s_TaxReliefs, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(s_taxreliefs, Nothing, transaction, connectionStringName)
		End Function
		''' <Summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="criteria">Criteria to delete record.</param>

		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		''' <Summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="criteria">Criteria to delete record.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <Summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="criteria">Criteria to delete record.</param>
		''' <param name="transaction">Database transaction. </param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' This function perform delete operation at table 's_TaxReliefs'.
		''' </summary>
		''' <param name="s_taxreliefs">value to delete.</param>
		''' <param name="criteria">Criteria to delete record.</param>
		''' <param name="transaction">Database transaction.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>
		Public Overloads Shared Function Delete(ByVal s_taxreliefs As s_TaxReliefs, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			'Create Instance of Database class. 
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim DeleteCommand As StringBuilder = New StringBuilder

			'Append delete sql.
			DeleteCommand.AppendFormat("delete from s_TaxReliefs")
			If String.IsNullOrEmpty(criteria) Then
				DeleteCommand.AppendFormat(" where TaxReliefId =  {0}", db.BuildParameterName("TaxReliefId"))
			Else
				DeleteCommand.AppendFormat(" where {0}", criteria)
			End If

			'Create Command object.
			cmd = db.GetSqlStringCommand(DeleteCommand.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("TaxReliefId"), DbType.Int32, s_taxreliefs.TaxReliefId)
			End If
			Try
				Dim affectedRows As Integer

				If transaction Is Nothing Then
					affectedRows = db.ExecuteNonQuery(cmd)
				Else
					affectedRows = db.ExecuteNonQuery(cmd, transaction)
				End If

				Return affectedRows
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
#End Region

#Region "Public Retrieve Function"
		''' <Summary>
		''' This function perform select operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="criteria">Criteria to retrieve record.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_TaxReliefs)

			Dim sql = "select * from s_TaxReliefs"

			If Not String.IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function
		''' <Summary>
		''' This function perform select operation at table 's_TaxReliefs'.
		''' </Summary>

		Public Overloads Shared Function Retrieve() As List(Of s_TaxReliefs)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		''' <Summary>
		''' This function perform select operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="criteria">Criteria to retrieve record.</param>

		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of s_TaxReliefs)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <Summary>
		''' This function perform select operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="taxreliefid">Auto generated Primary Key return from identity/incremental column.</param>
		''' <param name="connectionStringName">Full connection string name from config file.</param>

		Public Overloads Shared Function RetrieveByKey(ByVal taxreliefid As Integer, ByVal connectionStringName As String) As s_TaxReliefs
			Dim s_taxreliefs As List(Of s_TaxReliefs) = Retrieve(String.Format("TaxReliefId = {0}", taxreliefid.ToString()), connectionStringName)
			If s_taxreliefs.Count = 0 Then
				Return Nothing
			Else
				Return s_taxreliefs(0)
			End If
		End Function
		''' <Summary>
		''' This function perform select operation at table 's_TaxReliefs'.
		''' </Summary>
		''' <param name="taxreliefid">Auto generated Primary Key return from identity/incremental column.</param>

		Public Overloads Shared Function RetrieveByKey(ByVal taxreliefid As Integer) As s_TaxReliefs
			Return RetrieveByKey(taxreliefid, String.Empty)
		End Function

#End Region

#Region "Friend Shared Functions"
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_TaxReliefs)
			Dim result As List(Of s_TaxReliefs) = New List(Of s_TaxReliefs)
			While dataReader.Read()
				Dim temps_TaxReliefs As s_TaxReliefs = New s_TaxReliefs

				If Not IsDBNull(dataReader("TaxReliefId")) Then
					temps_TaxReliefs.TaxReliefId = CInt(dataReader("TaxReliefId"))
				End If

				If Not IsDBNull(dataReader("AllowanceDeductionId")) Then
					temps_TaxReliefs.AllowanceDeductionId = CInt(dataReader("AllowanceDeductionId"))
				End If

				If Not IsDBNull(dataReader("Percentage")) Then
					temps_TaxReliefs.Percentage = CDec(dataReader("Percentage"))
				End If

				If Not IsDBNull(dataReader("Condition")) Then
					temps_TaxReliefs.Condition = CInt(dataReader("Condition"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					temps_TaxReliefs.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					temps_TaxReliefs.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifyBy")) Then
					temps_TaxReliefs.LastModifyBy = CInt(dataReader("LastModifyBy"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					temps_TaxReliefs.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				result.Add(temps_TaxReliefs)
			End While

			Return result
		End Function

		Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_TaxReliefs)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim result As List(Of s_TaxReliefs) = New List(Of s_TaxReliefs)
			Dim temps_TaxReliefs As s_TaxReliefs = New s_TaxReliefs
			Dim propertyInfos() As PropertyInfo
			propertyInfos = temps_TaxReliefs.GetType().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow
				dr = dt.Rows(i)
				temps_TaxReliefs = New s_TaxReliefs

				For Each pi As PropertyInfo In propertyInfos

					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(temps_TaxReliefs, Nothing, Nothing)
					Else
						pi.SetValue(temps_TaxReliefs, dr(pi.Name), Nothing)
					End If

				Next

				result.Add(temps_TaxReliefs)
			Next

			temps_TaxReliefs = Nothing
			propertyInfos = Nothing
			Return result
		End Function

		Public Overloads Shared Function ToDataTable(ByVal s_taxreliefsList As List(Of s_TaxReliefs)) As DataTable
			If s_taxreliefsList.Count = 0 Then
				Return Nothing
			End If
			Dim temps_TaxReliefs As s_TaxReliefs = s_taxreliefsList(0)
			Dim propertyInfos() As PropertyInfo
			propertyInfos = temps_TaxReliefs.GetType().GetProperties()
			Dim result As DataTable = New DataTable()
			For i As Integer = 0 To propertyInfos.Length - 1
				If propertyInfos(i).PropertyType.IsGenericType Then
					result.Columns.Add(New DataColumn(propertyInfos(i).Name, Type.GetType(propertyInfos(i).PropertyType.ToString().Substring(propertyInfos(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					result.Columns.Add(New DataColumn(propertyInfos(i).Name, propertyInfos(i).PropertyType))
				End If
			Next

			For i As Integer = 0 To s_taxreliefsList.Count - 1
				temps_TaxReliefs = s_taxreliefsList(i)
				Dim row As DataRow = result.NewRow()

				For j As Integer = 0 To propertyInfos.Length - 1

					If propertyInfos(j).GetValue(temps_TaxReliefs, Nothing) Is Nothing Then
						row(propertyInfos(j).Name) = DBNull.Value
					Else
						row(propertyInfos(j).Name) = propertyInfos(j).GetValue(temps_TaxReliefs, Nothing)
					End If

				Next

				result.Rows.Add(row)
			Next

			propertyInfos = Nothing
			Return result
		End Function
#End Region

	End Class
End Namespace
