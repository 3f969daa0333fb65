#Region " Namespace "
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Reflection
#End Region

Namespace DataAccessLayer
Public Class b_IndustryDalc

#Region "Insert Command"
	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry)

		Dim IndustryId As Integer = 0

		Insert(b_industry, Nothing, String.Empty, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	''' <param name="connectionStringName">Name of the connection string to be used by the database object</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByVal connectionStringName As String)

		Dim IndustryId As Integer = 0

		Insert(b_industry, Nothing, connectionStringName, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	''' <param name="IndustryId">The IndustryId of the newly created record.</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByRef IndustryId As Integer)

		Insert(b_industry, Nothing, String.Empty, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	''' <param name="IndustryId">The IndustryId of the newly created record.</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByVal connectionStringName As String, ByRef IndustryId As Integer)

		Insert(b_industry, Nothing, connectionStringName, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	''' <param name="IndustryId">The IndustryId of the newly created record.</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction, ByRef IndustryId As Integer)

		Insert(b_industry, transaction, String.Empty, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Dim IndustryId As Integer = 0

		Insert(b_industry, transaction, connectionStringName, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction)

		Dim IndustryId As Integer = 0

		Insert(b_industry, transaction, String.Empty, IndustryId)

	End Sub

	''' <summary>
	''' Create a new <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be inserted</param>
	''' <param name="transaction">An enterprise library transaction object to execute the command under</param>
	''' <param name="connectionStringName">Name of the connection string to be used by the database object</param>
	''' <param name="IndustryId">A 32-bit signed integer passed by reference. The IndustryId of the new record will be set in this object.</param>
	Public Shared Sub Insert(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef IndustryId As Integer)

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlComm As DbCommand
		Dim parameterValue As Object

		Dim strSql As New StringBuilder

		strSql.Append("insert into b_Industry(")
		strSql.Append("[IndustryCode], [Name], [IndustrySize], [CreatedBy], [CreatedOn], [LastModifyBy]" & _
", [LastModifiedOn]")
		strSql.Append(") values( ")
		strSql.Append(String.Format("{0}", db.BuildParameterName("IndustryCode")))
		strSql.Append(String.Format(",{0}", db.BuildParameterName("Name")))
		strSql.Append(String.Format(",{0}", db.BuildParameterName("IndustrySize")))
		strSql.Append(String.Format(",{0}", db.BuildParameterName("CreatedBy")))
		strSql.Append(String.Format(",{0}", db.BuildParameterName("CreatedOn")))
		strSql.Append(String.Format(",{0}", db.BuildParameterName("LastModifyBy")))
		strSql.Append(String.Format(",{0}", db.BuildParameterName("LastModifiedOn")))
		strSql.Append(")")

		strSql.Append(" select scope_identity()")

		sqlComm = db.GetSqlStringCommand(strSql.ToString)

		If Not b_industry.IndustryCode Is Nothing Then
			parameterValue = b_industry.IndustryCode
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("IndustryCode"), DbType.String, parameterValue)

		If Not b_industry.Name Is Nothing Then
			parameterValue = b_industry.Name
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("Name"), DbType.String, parameterValue)

		If Not b_industry.IndustrySize Is Nothing Then
			parameterValue = b_industry.IndustrySize
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("IndustrySize"), DbType.String, parameterValue)

		If b_industry.CreatedBy.HasValue Then
			parameterValue = b_industry.CreatedBy
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

		If b_industry.CreatedOn.HasValue AndAlso b_industry.CreatedOn.Value <> DateTime.MinValue Then
			parameterValue = b_industry.CreatedOn
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

		If b_industry.LastModifyBy.HasValue Then
			parameterValue = b_industry.LastModifyBy
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("LastModifyBy"), DbType.Int32, parameterValue)

		If b_industry.LastModifiedOn.HasValue AndAlso b_industry.LastModifiedOn.Value <> DateTime.MinValue Then
			parameterValue = b_industry.LastModifiedOn
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlComm, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

		Try
			If transaction Is Nothing Then
				IndustryId = CInt(db.ExecuteScalar(sqlComm))
			Else
				IndustryId = CInt(db.ExecuteScalar(sqlComm, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not sqlComm.Connection Is Nothing Then
				If sqlComm.Connection.State = Data.ConnectionState.Open Then
					sqlComm.Connection.Close()
				End If
			End If
		End Try

	End Sub

#End Region

#Region "Update Command"
	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be updated</param>
	Public Shared Function Update(ByVal b_industry As b_Industry) As Integer

		Return Update(b_industry, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be updated</param>
	''' <param name="transaction">An enterprise library transaction object to execute the command under</param>
	Public Shared Function Update(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction) As Integer

		Return Update(b_industry, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be Updated</param>
	Public Shared Function Update(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(b_industry, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be updated</param>
	''' <param name="criteria">The where clause of the update command or null not to use a criteria</param>
	Public Shared Function Update(ByVal b_industry As b_Industry, ByVal criteria As String) As Integer

		Return Update(b_industry, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be updated</param>
	''' <param name="criteria">The where clause of the update command or null not to use a criteria</param>
	Public Shared Function Update(ByVal b_industry As b_Industry, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(b_industry, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be updated</param>
	''' <param name="criteria">The where clause of the update command or null not to use a criteria</param>
	Public Shared Function Update(ByVal b_industry As b_Industry, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(b_industry, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Update an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A Instance of the object that is to be updated</param>
	''' <param name="criteria">The where clause of the update command or null not to use a criteria</param>
	''' <param name="transaction">An enterprise library transaction object to execute the command under</param>
	''' <param name="connectionStringName">Name of the connection string to be used by the database object</param>
	Public Shared Function Update(ByVal b_industry As b_Industry, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlComm As DbCommand

		Dim strSql As New StringBuilder

		If Not b_industry.IndustryCode Is Nothing Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("IndustryCode = {0}", db.BuildParameterName("IndustryCode")))
		End If

		If Not b_industry.Name Is Nothing Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("Name = {0}", db.BuildParameterName("Name")))
		End If

		If Not b_industry.IndustrySize Is Nothing Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("IndustrySize = {0}", db.BuildParameterName("IndustrySize")))
		End If

		If b_industry.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
		End If

		If b_industry.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
		End If

		If b_industry.LastModifyBy.HasValue Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy")))
		End If

		If b_industry.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(strSql.ToString) Then
				strSql.Append(", ")
			End If

			strSql.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
		End If

		If String.IsNullOrEmpty(strSql.ToString) Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			strSql.Append(String.Format("  where  IndustryId = {0}", db.BuildParameterName("IndustryId")))
		Else
			strSql.Append(String.Format(" where {0}", criteria))
		End If

		strSql.Insert(0, "update b_Industry set ")

		sqlComm = db.GetSqlStringCommand(strSql.ToString)

		If Not b_industry.IndustryCode Is Nothing Then
			db.AddInParameter(sqlComm, db.BuildParameterName("IndustryCode"), DbType.String, b_industry.IndustryCode)
		End If

		If Not b_industry.Name Is Nothing Then
			db.AddInParameter(sqlComm, db.BuildParameterName("Name"), DbType.String, b_industry.Name)
		End If

		If Not b_industry.IndustrySize Is Nothing Then
			db.AddInParameter(sqlComm, db.BuildParameterName("IndustrySize"), DbType.String, b_industry.IndustrySize)
		End If

		If b_industry.CreatedBy.HasValue Then
			If b_industry.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(sqlComm, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlComm, db.BuildParameterName("CreatedBy"), DbType.Int32, b_industry.CreatedBy)
			End If
		End If

		If b_industry.CreatedOn.HasValue Then
			If b_industry.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(sqlComm, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlComm, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_industry.CreatedOn)
			End If
		End If

		If b_industry.LastModifyBy.HasValue Then
			If b_industry.LastModifyBy.Value = Int32.MinValue Then
				db.AddInParameter(sqlComm, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlComm, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_industry.LastModifyBy)
			End If
		End If

		If b_industry.LastModifiedOn.HasValue Then
			If b_industry.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(sqlComm, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlComm, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_industry.LastModifiedOn)
			End If
		End If

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlComm, db.BuildParameterName("IndustryId"), DbType.Int32, b_industry.IndustryId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(sqlComm)
			Else
				Return db.ExecuteNonQuery(sqlComm, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not sqlComm.Connection Is Nothing Then
				If sqlComm.Connection.State = Data.ConnectionState.Open Then
					sqlComm.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "Delete Command"
	''' <summary>
	''' Delete an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_industry">A instance of <see cref="b_Industry"/> class that is to be deleted</param>
	Public Shared Function Delete(ByVal b_industry As b_Industry) As Integer

		Return Delete(b_industry, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Delete an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be deleted</param>
	''' <param name="transaction">An enterprise library transaction object to execute the command under</param>
	Public Shared Function Delete(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction) As Integer

		Return Delete(b_industry, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Delete an existing <see cref="b_Industry"/> object within the database
	''' </summary>
	''' <param name="b_Industry">A instance of <see cref="b_Industry"/> class that is to be deleted</param>
	Public Shared Function Delete(ByVal b_industry As b_Industry, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(b_industry, Nothing, transaction, connectionStringName)

	End Function
	''' <summary>
	''' Delete one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	''' <param name="criteria">The where clause of the delete command or null not to use a criteria</param>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Delete one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	''' <param name="criteria">The where clause of the delete command or null not to use a criteria</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Delete one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	''' <param name="criteria">The where clause of the delete command or null not to use a criteria</param>
	''' <param name="transaction">An enterprise library transaction object to execute the command under</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Delete one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	''' <param name="criteria">The where clause of the delete command or null not to use a criteria</param>
	''' <param name="transaction">An enterprise library transaction object to execute the command under</param>
	''' <param name="connectionStringName">Name of the connection string to be used by the database object</param>
	Public Shared Function Delete(ByVal b_industry As b_Industry, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlComm As DbCommand

		Dim strSql As New StringBuilder

		strSql.AppendFormat("delete from b_Industry")

		If String.IsNullOrEmpty(criteria) Then
			strSql.AppendFormat(" where IndustryId =  {0}", db.BuildParameterName("IndustryId"))
		Else
			strSql.AppendFormat(" where {0}", criteria)
		End If

		sqlComm = db.GetSqlStringCommand(strSql.ToString)
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlComm, db.BuildParameterName("IndustryId"), DbType.Int32, b_industry.IndustryId)
		End If
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(sqlComm)
			Else
				Return db.ExecuteNonQuery(sqlComm, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not sqlComm.Connection Is Nothing Then
				If sqlComm.Connection.State = Data.ConnectionState.Open Then
					sqlComm.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "Retrieve"

	''' <summary>
	''' Retrieve one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	''' <param name="criteria">The where clause of the select command or null not to use a criteria</param>
	''' <param name="connectionStringName">Name of the connection string to be used by the database object</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Industry)
        Dim strSql As String = "select * from b_Industry"

        If Not String.IsNullOrEmpty(criteria) Then
            strSql &= " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As Data.IDataReader = Nothing

        Try
            dataReader = db.ExecuteReader(CommandType.Text, strSql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try

    End Function

	''' <summary>
	''' Retrieve one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	Public Shared Function Retrieve() As List(Of b_Industry)

		Return Retrieve(String.Empty, String.Empty)

	End Function

	''' <summary>
	''' Retrieve one or more existing <see cref="b_Industry"/> object(s) within the database
	''' </summary>
	''' <param name="criteria">The where clause of the select command or null not to use a criteria</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Industry)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
	''' Retrieve an existing <see cref="b_Industry"/> object within the database by its key
	''' </summary>
	''' <param name="industryid">The IndustryId of the record to retrieve</param>
	''' <param name="connectionStringName">Name of the connection string to be used by the database object</param>
    Public Shared Function RetrieveByKey(ByVal industryid As Int32, ByVal connectionStringName As String) As b_Industry

		Dim b_industryList As List(Of b_Industry) = Retrieve(String.Format("IndustryId = {0}", industryid), connectionStringName)

		If b_industryList.Count = 0 Then
			Return Nothing
		End If

		Return b_industryList(0)

	End Function

	''' <summary>
	''' Retrieve an existing <see cref="b_Industry"/> object within the database by its key
	''' </summary>
	''' <param name="industryid">The IndustryId of the record to retrieve</param>
    Public Shared Function RetrieveByKey(ByVal industryid As Int32) As b_Industry

        Return RetrieveByKey(industryid, String.Empty)

    End Function

    ''' <summary>
	''' Builds a generic collection of <see cref="b_Industry"/> objects with the specified data retrieved from the database
	''' </summary>
	''' <param name="dataReader">The IDataReader that contains the pre-fetched data</param>
    Private Shared Function BuildList(ByVal dataReader As Data.IDataReader) As List(Of b_Industry)


        Dim entity As b_Industry
        Dim list As New List(Of b_Industry)

        While dataReader.Read

            entity = New b_Industry
            If Not IsDBNull(dataReader("IndustryId")) Then
                entity.IndustryId = Convert.ToInt32(dataReader("IndustryId"))
            End If
            If Not IsDBNull(dataReader("IndustryCode")) Then
                entity.IndustryCode = Convert.ToString(dataReader("IndustryCode"))
            End If
            If Not IsDBNull(dataReader("Name")) Then
                entity.Name = Convert.ToString(dataReader("Name"))
            End If
            If Not IsDBNull(dataReader("IndustrySize")) Then
                entity.IndustrySize = Convert.ToString(dataReader("IndustrySize"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                entity.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                entity.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifyBy")) Then
                entity.LastModifyBy = Convert.ToInt32(dataReader("LastModifyBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                entity.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
            End If
            list.Add(entity)
        End While

		Return list

	End Function

#End Region

#Region " To Entity "

	''' <summary>
	''' This method fills the List with the values in the Entity Object from DataTable.
	''' </summary>
	''' <remarks>
	''' Converts a dataTable To List of objects
	''' </remarks>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Industry)

		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim EntityList As New List(Of b_Industry)
		Dim row As DataRow
		Dim index As Integer
		Dim e As New b_Industry
		Dim t As Type = e.GetType
		Dim piList() As PropertyInfo = t.GetProperties()

		For index = 0 To dt.Rows.Count - 1

			row = dt.Rows(index)
			e = New b_Industry

			For Each p As PropertyInfo In piList
				If row(p.Name) Is DBNull.Value Then
					p.SetValue(e, Nothing, Nothing)
				Else
					p.SetValue(e, row(p.Name), Nothing)
				End If
			Next p

			EntityList.Add(e)

		Next

		e = Nothing
		piList = Nothing

		Return EntityList

	End Function

#End Region

#Region " To DataSet "

	''' <summary>
	''' This method fills the DataTable with the values in the List of Objects.
	''' </summary>
	''' <remarks>
	''' Uses Generic datatype - so can be used with doing queries in oracle
	''' </remarks>
	Public Shared Function ToDataTable(ByVal b_industryList As List(Of b_Industry)) As DataTable

		If b_industryList.Count = 0 Then
			Return Nothing
		End If

		Dim piList() As PropertyInfo = b_industryList(0).GetType.GetProperties
		Dim result As New DataTable
		Dim index As Integer = 0

		While index < piList.Length

			Dim pi As PropertyInfo = piList(index)
			If pi.PropertyType.IsGenericType Then
				result.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				result.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
			index += 1

		End While

		index = 0

		While index < b_industryList.Count

			Dim industry As b_Industry = b_industryList(index)
			Dim dr As DataRow = result.NewRow

			For Each p As PropertyInfo In piList
				If p.GetValue(industry, Nothing) Is Nothing Then
					dr(p.Name) = DBNull.Value
				Else
					dr(p.Name) = p.GetValue(industry, Nothing)
				End If
			Next p
			result.Rows.Add(dr)
			index += 1

		End While
		piList = Nothing

		Return result

	End Function

#End Region


End Class
End Namespace
