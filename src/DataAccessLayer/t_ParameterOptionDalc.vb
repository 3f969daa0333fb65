#Region "Namespaces."
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports Microsoft.VisualBasic

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' This object represents the properties and methods of a t_ParameterOption.
	''' </summary>
	Public Class t_ParameterOptionDalc
#Region "Default Constructor"
		Public Sub New()
		End Sub
#End Region

#Region "Insert Overloads Method"
		''' <summary>
		''' Inserts a record into the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption)
			Dim ParameterOptionId As Integer = 0
			Insert(t_parameteroption, Nothing, String.Empty, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByVal connectionStringName As String)
			Dim ParameterOptionId As Integer = 0
			Insert(t_parameteroption, Nothing, connectionStringName, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="ParameterOptionId">out parameter to get newly inserted record id.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByRef ParameterOptionId As Integer)
			Insert(t_parameteroption, Nothing, String.Empty, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="ParameterOptionId">out parameter to get newly inserted record id.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByVal connectionStringName As String, ByRef ParameterOptionId As Integer)
			Insert(t_parameteroption, Nothing, connectionStringName, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table using a DbTransaction.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">Valid DbTransaction object.</param>
		''' <param name="ParameterOptionId">out parameter to get newly inserted record id.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction, ByRef ParameterOptionId As Integer)
			Insert(t_parameteroption, transaction, String.Empty, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table using a DbTransaction with a parameter to define a Connectionstring.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">Valid DbTransaction object.</param>
		''' <param name="connectionStringName">A parameter to define a Connectionstring from config file.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			Dim ParameterOptionId As Integer = 0
			Insert(t_parameteroption, transaction, connectionStringName, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table using a DbTransaction.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">Valid DbTransaction object.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction)
			Dim ParameterOptionId As Integer = 0
			Insert(t_parameteroption, transaction, String.Empty, ParameterOptionId)
		End Sub

		''' <summary>
		''' Inserts a record into the t_ParameterOption table using a DbTransaction.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">Valid DbTransaction object.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		''' <param name="ParameterOptionId">out parameter to get newly inserted record id.</param>
		Public Overloads Shared Sub Insert(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ParameterOptionId As Integer)
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) = True Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New System.Text.StringBuilder
			Dim columnValue As Object

			sqlQuery.Append("insert into t_ParameterOption(")
			sqlQuery.Append("[AppraisalParamenterId], [AppraisalOptionId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("AppraisalParamenterId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AppraisalOptionId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			sqlQuery.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

			If t_parameteroption.AppraisalParamenterId.HasValue Then
				columnValue = t_parameteroption.AppraisalParamenterId
			Else
				columnValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParamenterId"), DbType.Int32, columnValue)

			If t_parameteroption.AppraisalOptionId.HasValue Then
				columnValue = t_parameteroption.AppraisalOptionId
			Else
				columnValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalOptionId"), DbType.Int32, columnValue)

			If t_parameteroption.CreatedBy.HasValue Then
				columnValue = t_parameteroption.CreatedBy
			Else
				columnValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, columnValue)

			If t_parameteroption.CreatedOn.HasValue Then
				columnValue = t_parameteroption.CreatedOn
			Else
				columnValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, columnValue)

			If t_parameteroption.LastModifiedBy.HasValue Then
				columnValue = t_parameteroption.LastModifiedBy
			Else
				columnValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, columnValue)

			If t_parameteroption.LastModifiedOn.HasValue Then
				columnValue = t_parameteroption.LastModifiedOn
			Else
				columnValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, columnValue)

			Try
				If transaction Is Nothing Then
					ParameterOptionId = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					ParameterOptionId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
#End Region

#Region "Update Overloads Method"
		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption) As Integer
			Return Update(t_parameteroption, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(t_parameteroption, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(t_parameteroption, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption, ByVal criteria As String) As Integer
			Return Update(t_parameteroption, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(t_parameteroption, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(t_parameteroption, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the t_ParameterOption table.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		''' <param name="transaction">A valid DbTransaction object.</param>
		Public Overloads Shared Function Update(ByVal t_parameteroption As t_ParameterOption, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) = True Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New System.Text.StringBuilder

			If t_parameteroption.AppraisalParamenterId.HasValue Then
				If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("AppraisalParamenterId = {0}", db.BuildParameterName("AppraisalParamenterId"))
			End If
			If t_parameteroption.AppraisalOptionId.HasValue Then
				If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("AppraisalOptionId = {0}", db.BuildParameterName("AppraisalOptionId"))
			End If
			If t_parameteroption.CreatedBy.HasValue Then
				If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If t_parameteroption.CreatedOn.HasValue Then
				If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If t_parameteroption.LastModifiedBy.HasValue Then
				If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If t_parameteroption.LastModifiedOn.HasValue Then
				If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlQuery.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  ParameterOptionId = {0}", db.BuildParameterName("ParameterOptionId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			sqlQuery.Insert(0, "update t_ParameterOption set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

			If (t_parameteroption.AppraisalParamenterId.HasValue) Then
				If (t_parameteroption.AppraisalParamenterId.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParamenterId"), DbType.Int32, System.DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParamenterId"), DbType.Int32, t_parameteroption.AppraisalParamenterId)
				End If
			End If
			If (t_parameteroption.AppraisalOptionId.HasValue) Then
				If (t_parameteroption.AppraisalOptionId.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalOptionId"), DbType.Int32, System.DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalOptionId"), DbType.Int32, t_parameteroption.AppraisalOptionId)
				End If
			End If
			If (t_parameteroption.CreatedBy.HasValue) Then
				If (t_parameteroption.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_parameteroption.CreatedBy)
				End If
			End If
			If (t_parameteroption.CreatedOn.HasValue) Then
				If (t_parameteroption.CreatedOn.Value = Nothing) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_parameteroption.CreatedOn)
				End If
			End If
			If (t_parameteroption.LastModifiedBy.HasValue) Then
				If (t_parameteroption.LastModifiedBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_parameteroption.LastModifiedBy)
				End If
			End If
			If (t_parameteroption.LastModifiedOn.HasValue) Then
				If (t_parameteroption.LastModifiedOn.Value = Nothing) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_parameteroption.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ParameterOptionId"), DbType.Int32, t_parameteroption.ParameterOptionId)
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
				If transaction Is Nothing Then
					If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
#End Region

#Region "Delete Overloaded Method"
		''' <summary>
		''' Deletes a record from the t_ParameterOption table by its primary key.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		Public Overloads Shared Function Delete(ByVal t_parameteroption As t_ParameterOption) As Integer
			Return Delete(t_parameteroption, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the t_ParameterOption table by its primary key.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">A valid transaction object.</param>
		Public Overloads Shared Function Delete(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(t_parameteroption, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the t_ParameterOption table by its primary key.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="transaction">A valid transaction object.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function Delete(ByVal t_parameteroption As t_ParameterOption, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(t_parameteroption, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the t_ParameterOption table that match a criteria.
		''' </summary>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the t_ParameterOption table that match a criteria.
		''' </summary>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the t_ParameterOption table that match a criteria.
		''' </summary>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="transaction">A valid transaction object.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the t_ParameterOption table by primary key or by a criteria.
		''' </summary>
		''' <param name="t_parameteroption">t_ParameterOption object.</param>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="transaction">A valid transaction object.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function Delete(ByVal t_parameteroption As t_ParameterOption, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) = True Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New System.Text.StringBuilder()

			sqlQuery.AppendFormat("delete from t_ParameterOption")

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where ParameterOptionId =  {0}", db.BuildParameterName("ParameterOptionId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ParameterOptionId"), DbType.Int32, t_parameteroption.ParameterOptionId)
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
				If transaction Is Nothing Then
					If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
#End Region

#Region "Retrieve Overloaded Method"
		''' <summary>
		''' Retrieves records from the t_ParameterOption table that match a criteria.
		''' </summary>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_ParameterOption)
			Dim sql As String = "select * from t_ParameterOption"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " & criteria
			End If

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dr As System.Data.Common.DbDataReader = Nothing

			Try
				dr = db.ExecuteReader(CommandType.Text, sql)

				Return BuildList(dr)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dr Is Nothing AndAlso Not dr.IsClosed Then
					dr.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves all records from the t_ParameterOption table.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of t_ParameterOption)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records from the t_ParameterOption table that match a criteria.
		''' </summary>
		''' <param name="criteria">Specify a critera parameter without a 'WHERE' clause.</param>
		Public Overloads Shared Function Retrieve(criteria As String) As List(Of t_ParameterOption)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a record from the t_ParameterOption table by a primary key.
		''' </summary>
		''' <param name="parameteroptionid">System.Int32 containing the ParameterOptionId value.</param>
		''' <param name="connectionStringName">Taking connectionstring name from config file.</param>
		Public Overloads Shared Function RetrieveByKey(parameteroptionid As Integer, ByVal connectionStringName As String) As t_ParameterOption
			Dim objList As List(Of t_ParameterOption) = Retrieve(String.Format("ParameterOptionId = {0}", parameteroptionid), connectionStringName)

			If objList.Count = 0 Then
				Return Nothing
			Else
				Return objList(0)
			End If
		End Function

		''' <summary>
		''' Retrieves a record from the t_ParameterOption table by a primary key.
		''' </summary>
		''' <param name="parameteroptionid">System.Int32 containing the ParameterOptionId value.</param>
		Public Overloads Shared Function RetrieveByKey(parameteroptionid As Integer) As t_ParameterOption
			Return RetrieveByKey(parameteroptionid, String.Empty)
		End Function

		''' <summary>
		''' Builds a list of t_ParameterOption objects from a data reader.
		''' </summary>
		''' <param name="dataReader">System.Data.Common.DbDataReader object.</param>
		Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of t_ParameterOption)
			Dim t_parameteroptionList As New List(Of t_ParameterOption)
			Dim t_parameteroptionObject As t_ParameterOption

			While dataReader.Read
				t_parameteroptionObject = New t_ParameterOption
				If Not IsDBNull(dataReader("ParameterOptionId")) Then t_parameteroptionObject.ParameterOptionId = CType(dataReader("ParameterOptionId"), Integer)
				If Not IsDBNull(dataReader("AppraisalParamenterId")) Then t_parameteroptionObject.AppraisalParamenterId = CType(dataReader("AppraisalParamenterId"), Integer)
				If Not IsDBNull(dataReader("AppraisalOptionId")) Then t_parameteroptionObject.AppraisalOptionId = CType(dataReader("AppraisalOptionId"), Integer)
				If Not IsDBNull(dataReader("CreatedBy")) Then t_parameteroptionObject.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				If Not IsDBNull(dataReader("CreatedOn")) Then t_parameteroptionObject.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then t_parameteroptionObject.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then t_parameteroptionObject.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				t_parameteroptionList.Add(t_parameteroptionObject)
			End While

			Return t_parameteroptionList
		End Function
#End Region

#Region "DataTable To Traditional Object List"
		''' <summary>
		''' This method converts a DataTable to a list Of traditional objects
		''' </summary>
		Public Overloads Shared Function ToListOfObjects(dt As DataTable) As List(Of t_ParameterOption)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim t_parameteroptionObject As t_ParameterOption
			Dim t_parameteroptionList As New List(Of t_ParameterOption)
			Dim dr As DataRow
			Dim objProperty As System.Reflection.PropertyInfo
			Dim properties() As System.Reflection.PropertyInfo
			t_parameteroptionObject = New t_ParameterOption
			properties = t_parameteroptionObject.GetType().GetProperties()

			For introw As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(introw)
				t_parameteroptionObject = New t_ParameterOption
				For Each objProperty In properties
					If dr(objProperty.Name) Is DBNull.Value Then
						objProperty.SetValue(t_parameteroptionObject, Nothing, Nothing)
					Else
						objProperty.SetValue(t_parameteroptionObject, dr(objProperty.Name), Nothing)
					End If
				Next
				t_parameteroptionList.Add(t_parameteroptionObject)
			Next
			t_parameteroptionObject = Nothing
			properties = Nothing

			Return t_parameteroptionList

		End Function
#End Region

#Region "DataTable from Traditional Object List"
		''' <summary>
		''' This method converts a t_ParameterOption List to a DataTable
		''' </summary>
		''' <param name="t_parameteroptionList">List of t_ParameterOption.</param>
		Public Overloads Shared Function ToDataTable(t_parameteroptionList As List(Of t_ParameterOption)) As DataTable
			If t_parameteroptionList.Count = 0 Then
				Return Nothing
			End If

			Dim dr As System.Data.DataRow
			Dim dt As System.Data.DataTable

			Dim t_parameteroptionObject As t_ParameterOption = t_parameteroptionList.Item(0)
			Dim properties() As System.Reflection.PropertyInfo = t_parameteroptionObject.GetType().GetProperties()

			dt = New DataTable
			Dim i As Integer = 0

			While i < properties.Length
				Dim objProperty As System.Reflection.PropertyInfo = properties(i)

				If objProperty.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(objProperty.Name, Type.GetType(objProperty.PropertyType.ToString().Substring(objProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(objProperty.Name, objProperty.PropertyType))
				End If
				i = i + 1
			End While

			Dim c As Integer = 0
			While c < t_parameteroptionList.Count
				t_parameteroptionObject = t_parameteroptionList.Item(c)
				dr = dt.NewRow()
				For i = 0 To properties.Length - 1
					Dim objProperty As System.Reflection.PropertyInfo = properties(i)

					If objProperty.GetValue(t_parameteroptionObject, Nothing) Is Nothing Then
						dr(objProperty.Name) = DBNull.Value
					Else
						dr(objProperty.Name) = objProperty.GetValue(t_parameteroptionObject, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				c = c + 1
			End While

			dr = Nothing
			properties = Nothing

			Return dt
		End Function
#End Region

	End Class
End Namespace
