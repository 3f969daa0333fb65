Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class b_CustomizedReportSortFieldsDalc

	''' <summary>
	''' This insert method does not use any transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields)
		Insert(b_customizedreportsortfields, Nothing, String.Empty, 0)
	End Sub

	''' <summary>
	''' This insert method does not use any transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal connectionStringName As String)
		Insert(b_customizedreportsortfields, Nothing, connectionStringName, 0)
	End Sub

	''' <summary>
	''' This insert method does not use any transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByRef b_CustomizedReportSortFieldId As Integer)
		Insert(b_customizedreportsortfields, Nothing, String.Empty, b_CustomizedReportSortFieldId)
	End Sub

	''' <summary>
	''' This insert method does not use any transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal connectionStringName As String, ByRef b_CustomizedReportSortFieldId As Integer)
		Insert(b_customizedreportsortfields, Nothing, connectionStringName, b_CustomizedReportSortFieldId)
	End Sub

	''' <summary>
	''' This insert method accepts a transaction to be used in this method scope.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction, ByRef b_CustomizedReportSortFieldId As Integer)
		Insert(b_customizedreportsortfields, transaction, String.Empty, b_CustomizedReportSortFieldId)
	End Sub

	''' <summary>
	''' This insert method accepts a transaction to be used in this method scope.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(b_customizedreportsortfields, transaction, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' This insert method accepts a transaction to be used in this method scope.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction)
		Insert(b_customizedreportsortfields, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' This insert method accepts a transaction to be used in this method scope.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef b_CustomizedReportSortFieldId As Integer)

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim _com As Object

		Dim sbInsert As StringBuilder = New StringBuilder()
		sbInsert.Append("insert into b_CustomizedReportSortFields(")
		sbInsert.Append("[CustomizedReportId], [DbFieldName], [SortDirection]")
		sbInsert.Append(") values( ")
		sbInsert.AppendFormat("{0}", db.BuildParameterName("CustomizedReportId"))
		sbInsert.AppendFormat(", {0}", db.BuildParameterName("DbFieldName"))
		sbInsert.AppendFormat(", {0}", db.BuildParameterName("SortDirection"))

		sbInsert.Append(")")
		sbInsert.Append(" select scope_identity()")
		cmd = db.GetSqlStringCommand(sbInsert.ToString())

		If b_customizedreportsortfields.CustomizedReportId.HasValue Then
			_com = b_customizedreportsortfields.CustomizedReportId
		Else
			_com = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, _com)


		If b_customizedreportsortfields.DbFieldName IsNot Nothing Then
			_com = b_customizedreportsortfields.DbFieldName
		Else
			_com = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("DbFieldName"), DbType.String, _com)


		If b_customizedreportsortfields.SortDirection.HasValue Then
			_com = b_customizedreportsortfields.SortDirection
		Else
			_com = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SortDirection"), DbType.Int32, _com)

		Try
			If transaction Is Nothing Then
				b_CustomizedReportSortFieldId = CType(db.ExecuteScalar(cmd), Integer)

			Else
				b_CustomizedReportSortFieldId = CType(db.ExecuteScalar(cmd, transaction), Integer)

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

	''' <summary>
	''' This method does not uses any transaction.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields) As Integer
		Update = Update(b_customizedreportsortfields, Nothing, Nothing, string.Empty)
	End Function

	''' <summary>
	''' This method accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction) As Integer
		Update = Update(b_customizedreportsortfields, Nothing, transaction, string.Empty)
	End Function

	''' <summary>
	''' This method accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Update = Update(b_customizedreportsortfields, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method does not uses any transaction.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal criteria As String) As Integer
		Update = Update(b_customizedreportsortfields, criteria, Nothing, string.Empty)
	End Function

	''' <summary>
	''' This method does not uses any transaction.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Update = Update(b_customizedreportsortfields, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Update = Update(b_customizedreportsortfields, criteria, transaction, string.Empty)
	End Function

	''' <summary>
	''' This method accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Update(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand

		Dim sbUpdate As StringBuilder = New StringBuilder()
		If b_customizedreportsortfields.CustomizedReportId.HasValue Then
		  	If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
				sbUpdate.Append(", ")
			End If
			sbUpdate.AppendFormat("CustomizedReportId = {0}", db.BuildParameterName("CustomizedReportId"))
		End If
			
		If b_customizedreportsortfields.DbFieldName IsNot Nothing Then
		  	If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
				sbUpdate.Append(", ")
			End If
			sbUpdate.AppendFormat("DbFieldName = {0}", db.BuildParameterName("DbFieldName"))
		End If
			
		If b_customizedreportsortfields.SortDirection.HasValue Then
		  	If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
				sbUpdate.Append(", ")
			End If
			sbUpdate.AppendFormat("SortDirection = {0}", db.BuildParameterName("SortDirection"))
		End If
			

		If sbUpdate.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			sbUpdate.AppendFormat("  where  b_CustomizedReportSortFieldId = {0}", db.BuildParameterName("b_CustomizedReportSortFieldId"))
		Else
			sbUpdate.AppendFormat(" where {0}", criteria)
		End If
		sbUpdate.Insert(0, "update b_CustomizedReportSortFields set ")

		cmd = db.GetSqlStringCommand(sbUpdate.ToString())

		If b_customizedreportsortfields.CustomizedReportId.HasValue Then
  			If b_customizedreportsortfields.CustomizedReportId.Value = Integer.MinValue Then
			    db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, DBNull.Value)
            Else
			    db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreportsortfields.CustomizedReportId)
		    End If
		End If
		If b_customizedreportsortfields.DbFieldName IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("DbFieldName"), DbType.String, b_customizedreportsortfields.DbFieldName)
		End If
		If b_customizedreportsortfields.SortDirection.HasValue Then
  			If b_customizedreportsortfields.SortDirection.Value = Integer.MinValue Then
			    db.AddInParameter(cmd, db.BuildParameterName("SortDirection"), DbType.Int32, DBNull.Value)
            Else
			    db.AddInParameter(cmd, db.BuildParameterName("SortDirection"), DbType.Int32, b_customizedreportsortfields.SortDirection)
		    End If
		End If
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("b_CustomizedReportSortFieldId"), DbType.Int32, b_customizedreportsortfields.b_CustomizedReportSortFieldId)
		End If
		
		Dim results As Integer
		Try
			If transaction Is Nothing Then
				results = db.ExecuteNonQuery(cmd)
			Else
				results = db.ExecuteNonQuery(cmd, transaction)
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

		Return results
	 End Function

	''' <summary>
	''' This method uses the criteria object to determine the where clause and does not uses any transaction.
	'''</summary>
	Public Shared Function Delete(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields) As Integer
		Delete = Delete(b_customizedreportsortfields, Nothing, Nothing, string.Empty)
	End Function

	''' <summary>
	''' This method uses the criteria object to determine the where clause and accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Delete(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction) As Integer
		Delete = Delete(b_customizedreportsortfields, Nothing, transaction, string.Empty)
	End Function

	''' <summary>
	''' This method uses the criteria object to determine the where clause and accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Delete(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Delete = Delete(b_customizedreportsortfields, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method uses the passed where clause and does not uses any transaction.
	'''</summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Delete = Delete(Nothing, criteria, Nothing, string.Empty)
	End Function

	''' <summary>
	''' This method uses the passed where clause and does not uses any transaction.
	'''</summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method uses the passed where condition and accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Delete = Delete(Nothing, criteria, transaction, string.Empty)
	End Function

	''' <summary>
	''' This method uses the passed where condition and accepts a transaction to be used for this method scope.
	'''</summary>
	Public Shared Function Delete(ByVal b_customizedreportsortfields As b_CustomizedReportSortFields, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sbDelete As StringBuilder = new StringBuilder()

		sbDelete.AppendFormat("delete from b_CustomizedReportSortFields")
		If String.IsNullOrEmpty(criteria) Then
			sbDelete.AppendFormat(" where b_CustomizedReportSortFieldId =  {0}", db.BuildParameterName("b_CustomizedReportSortFieldId"))
		Else
			sbDelete.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sbDelete.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("b_CustomizedReportSortFieldId"), DbType.Int32, b_customizedreportsortfields.b_CustomizedReportSortFieldId)
		End If

		Dim results As Integer

		Try
			If transaction Is Nothing Then
				results = db.ExecuteNonQuery(cmd)
			Else
				results = db.ExecuteNonQuery(cmd, transaction)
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

		Return results
	End Function

	''' <summary>
	''' This method uses the passed where condition 
	'''</summary>

	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_CustomizedReportSortFields)

		Dim sqlQuery As String = "select * from b_CustomizedReportSortFields"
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
			If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' This method gets all the Table
	'''</summary>

	Public Shared Function Retrieve() As List(Of b_CustomizedReportSortFields)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' This method uses the passed where condition 
	'''</summary>

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_CustomizedReportSortFields)
		Return Retrieve(criteria, String.Empty)

	End Function

	''' <summary>
	''' This method uses the passed primary key value 
	'''</summary>
	Public Shared Function RetrieveByKey(ByVal b_customizedreportsortfieldid As Integer, ByVal connectionStringName As String) As b_CustomizedReportSortFields
		Dim b_customizedreportsortfieldsList As List(Of b_CustomizedReportSortFields) = Retrieve(String.Format("b_CustomizedReportSortFieldId = {0}", b_customizedreportsortfieldid), connectionStringName)
		If b_customizedreportsortfieldsList.Count = 0 Then
			Return Nothing
		End If

		Return b_customizedreportsortfieldsList(0)
	End Function

	''' <summary>
	''' This method uses the passed primary key value 
	'''</summary>
	Public Shared Function RetrieveByKey(ByVal b_customizedreportsortfieldid As Integer) As b_CustomizedReportSortFields
		Return RetrieveByKey(b_customizedreportsortfieldid, String.Empty)
	End Function

	''' <summary>
	''' This method converts the DataReader to the List Of Entity 
	'''</summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_CustomizedReportSortFields)

		Dim b_customizedreportsortfieldsList As New List(Of b_CustomizedReportSortFields)()
		Dim b_customizedreportsortfields As b_CustomizedReportSortFields
		While dataReader.Read()
			b_customizedreportsortfields = new b_CustomizedReportSortFields()
			
			If Not IsDbNull(dataReader("b_CustomizedReportSortFieldId")) Then
				b_customizedreportsortfields.b_CustomizedReportSortFieldId = CType(dataReader("b_CustomizedReportSortFieldId"), Integer)
			End If
			
			If Not IsDbNull(dataReader("CustomizedReportId")) Then
				b_customizedreportsortfields.CustomizedReportId = CType(dataReader("CustomizedReportId"), Integer)
			End If
			
			If Not IsDbNull(dataReader("DbFieldName")) Then
				b_customizedreportsortfields.DbFieldName = CType(dataReader("DbFieldName"), String)
			End If
			
			If Not IsDbNull(dataReader("SortDirection")) Then
				b_customizedreportsortfields.SortDirection = CType(dataReader("SortDirection"), Integer)
			End If
			
			b_customizedreportsortfieldsList.Add(b_customizedreportsortfields)
		End While

		Return b_customizedreportsortfieldsList

	End Function

	''' <summary>
	''' This method uses the passed collection and does not uses any transaction.
	'''</summary>
Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_CustomizedReportSortFields)

      Dim reflectionInfo As Reflection.PropertyInfo()
      Dim row As DataRow
      Dim i As Integer
      Dim b_customizedreportsortfieldsList As List(Of b_CustomizedReportSortFields)
      Dim b_customizedreportsortfields As b_CustomizedReportSortFields

      If dt.Rows.Count = 0 Then
            Return Nothing
      End If

      b_customizedreportsortfieldsList = New List(Of b_CustomizedReportSortFields)

      b_customizedreportsortfields = New b_CustomizedReportSortFields

      reflectionInfo = b_customizedreportsortfields.GetType().GetProperties()

      While i < dt.Rows.Count

            row = dt.Rows(i)
            b_customizedreportsortfields = Nothing

            b_customizedreportsortfields = New b_CustomizedReportSortFields()

            For Each propertyInfo As Reflection.PropertyInfo In reflectionInfo

                If (row(propertyInfo.Name) Is System.DBNull.Value) Then
                    propertyInfo.SetValue(b_customizedreportsortfields, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(b_customizedreportsortfields, row(propertyInfo.Name), Nothing)
                End If

            Next

            b_customizedreportsortfieldsList.Add(b_customizedreportsortfields)

            i = i + 1

      End While

      b_customizedreportsortfields = Nothing
      reflectionInfo = Nothing

      Return b_customizedreportsortfieldsList

  End Function

	''' <summary>
	''' This method gets the data from the table and converts it to  the List of Objects and Fills that data to the DataTable
	'''</summary>
  Public Shared Function ToDataTable(ByVal b_customizedreportsortfieldsList As List(Of b_CustomizedReportSortFields)) As DataTable

      Dim b_customizedreportsortfields As b_CustomizedReportSortFields
      Dim row As DataRow
      Dim dataTable As DataTable
      Dim i As Integer
      Dim reflectionInfo As Reflection.PropertyInfo()

      If b_customizedreportsortfieldsList.Count = 0 Then
          Return Nothing
      End If

      reflectionInfo = b_customizedreportsortfieldsList(0).GetType().GetProperties()

      dataTable = New DataTable()

      While i < reflectionInfo.Length

          If reflectionInfo(i).PropertyType.IsGenericType Then

              dataTable.Columns.Add(New DataColumn(reflectionInfo(i).Name, System.Type.[GetType](reflectionInfo(i).PropertyType.ToString.Substring(reflectionInfo(i).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

          Else
              dataTable.Columns.Add(New DataColumn(reflectionInfo(i).Name, reflectionInfo(i).PropertyType))
          End If
          i = i + 1
      End While

      i = 0

      While i < b_customizedreportsortfieldsList.Count
          b_customizedreportsortfields = b_customizedreportsortfieldsList(i)
          row = dataTable.NewRow

          For Each propertyInfo As Reflection.PropertyInfo In reflectionInfo

              If propertyInfo.GetValue(b_customizedreportsortfields, Nothing) Is Nothing Then
                  row(propertyInfo.Name) = System.DBNull.Value
              Else
                  row(propertyInfo.Name) = propertyInfo.GetValue(b_customizedreportsortfields, Nothing)
              End If

          Next

          dataTable.Rows.Add(row)
          i = i + 1
      End While

      b_customizedreportsortfields = Nothing
      row = Nothing
      reflectionInfo = Nothing

      Return dataTable

  End Function

End Class
End Namespace
