Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class x_DenominationUnitDalc
#Region "Insert"

    ''' <summary>
    '''	This method inserts a record into the x_DenominationUnit table.
    ''' </summary>
    ''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit)
		Dim DenominationUnitId As Integer = 0
		Insert(x_denominationunit, Nothing, String.Empty, DenominationUnitId)
	End Sub
	''' <summary>
	'''	This method inserts a record into the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, connectionStringName As String)
		Dim DenominationUnitId As Integer = 0
		Insert(x_denominationunit, Nothing, connectionStringName, DenominationUnitId)
	End Sub
	''' <summary>
	'''	This method inserts a record into the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, ByRef DenominationUnitId As Integer)
		Insert(x_denominationunit, Nothing, String.Empty, DenominationUnitId)
	End Sub
	''' <summary>
	'''	This method inserts a record into the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, connectionStringName As String, ByRef DenominationUnitId As Integer)
		Insert(x_denominationunit, Nothing, connectionStringName, DenominationUnitId)
	End Sub
	''' <summary>
	'''	This method inserts a record into the x_DenominationUnit table inside a transaction.
	''' </summary>
    ''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	''' <param name="transaction">Transaction object.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, transaction As DbTransaction, ByRef DenominationUnitId As Integer)
		Insert(x_denominationunit, transaction, String.Empty, DenominationUnitId)
	End Sub
	''' <summary>
	'''	This method inserts a record into the x_DenominationUnit table inside a transaction.
	''' </summary>
    ''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	''' <param name="transaction">Transaction object.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, transaction As DbTransaction, connectionStringName As String)
		Dim DenominationUnitId As Integer = 0
		Insert(x_denominationunit, transaction, connectionStringName, DenominationUnitId)
	End Sub
	''' <summary>
    '''	This method inserts a record into the x_DenominationUnit table inside a transaction.
	''' </summary>
    ''' <param name="x_denominationunit">Dto object that needs to be inserted.</param>
	''' <param name="transaction">Transaction object.</param>
	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, transaction As DbTransaction)
		Dim DenominationUnitId As Integer = 0
		Insert(x_denominationunit, transaction, String.Empty, DenominationUnitId)
	End Sub

	Public Overloads Shared Sub Insert(x_denominationunit As x_DenominationUnit, transaction As DbTransaction, connectionStringName As String, ByRef DenominationUnitId As Integer)
        Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim cmd As DbCommand

        Dim sql As New StringBuilder()
        sql.Append("insert into x_DenominationUnit(")
        sql.Append("[DenominationUnit], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", database.BuildParameterName("DenominationUnit"))
        sql.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        sql.Append(" select scope_identity()")

        cmd = database.GetSqlStringCommand(sql.ToString())

        Dim param As Object
		If x_denominationunit.DenominationUnit IsNot Nothing Then
			param = x_denominationunit.DenominationUnit
		Else
			param = DBNull.Value
		End If
        database.AddInParameter(cmd, database.BuildParameterName("DenominationUnit"), DbType.String, param)
		If x_denominationunit.CreatedBy IsNot Nothing Then
			param = x_denominationunit.CreatedBy
		Else
			param = DBNull.Value
		End If
        database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, param)
		If x_denominationunit.CreatedOn IsNot Nothing AndAlso x_denominationunit.CreatedOn.Value <> DateTime.MinValue Then
			param = x_denominationunit.CreatedOn
		Else
			param = DBNull.Value
		End If
        database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, param)
		If x_denominationunit.LastModifiedBy IsNot Nothing Then
			param = x_denominationunit.LastModifiedBy
		Else
			param = DBNull.Value
		End If
        database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, param)
		If x_denominationunit.LastModifiedOn IsNot Nothing AndAlso x_denominationunit.LastModifiedOn.Value <> DateTime.MinValue Then
			param = x_denominationunit.LastModifiedOn
		Else
			param = DBNull.Value
		End If
        database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

        Try
	if transaction Is Nothing Then
			DenominationUnitId = CInt(database.ExecuteScalar(cmd))
	Else
			DenominationUnitId = CInt(database.ExecuteScalar(cmd, transaction))
	End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' This method updates a record in the x_DenominationUnit table.
    ''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be updated.</param>
	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit) As Integer
		Return Update(x_denominationunit, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be updated.</param>
	''' <param name="transaction">A transaction object.</param>
	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit, transaction As DbTransaction) As Integer
		Return Update(x_denominationunit, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be updated.</param>
	''' <param name="transaction">A transaction object.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(x_denominationunit, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method updates a record in the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be updated.</param>
	''' <param name="criteria">The where criteria for the update operation.</param>
	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit, criteria As String) As Integer
		Return Update(x_denominationunit, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be updated.</param>
	''' <param name="criteria">The where criteria for the update operation.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit, criteria As String, connectionStringName As String) As Integer
		Return Update(x_denominationunit, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method updates a record in the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">Dto object that needs to be updated.</param>
	''' <param name="criteria">The where criteria for the update operation.</param>
	''' <param name="transaction">A transaction object.</param>
	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit, criteria As String, transaction As DbTransaction) As Integer
		Return Update(x_denominationunit, criteria, transaction, String.Empty)
	End Function

	Public Overloads Shared Function Update(x_denominationunit As x_DenominationUnit, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))

        Dim cmd As DbCommand
        Dim sql As New StringBuilder()

		If x_denominationunit.DenominationUnit IsNot Nothing Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If

			sql.AppendFormat("DenominationUnit = {0}", database.BuildParameterName("DenominationUnit"))
		End If
		If x_denominationunit.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If

			sql.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
		End If
		If x_denominationunit.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If

			sql.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
		End If
		If x_denominationunit.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If

			sql.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
		End If
		If x_denominationunit.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If

			sql.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
		End If

        If sql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
		    sql.AppendFormat("  where  DenominationUnitId = {0}", database.BuildParameterName("DenominationUnitId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sql.Insert(0, "update x_DenominationUnit set ")
		cmd = database.GetSqlStringCommand(sql.ToString())

        If x_denominationunit.DenominationUnit IsNot Nothing Then
        database.AddInParameter(cmd, database.BuildParameterName("DenominationUnit"), DbType.String, x_denominationunit.DenominationUnit)
        End If
        If x_denominationunit.CreatedBy IsNot Nothing Then
		If x_denominationunit.CreatedBy = Integer.MinValue Then
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		Else
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, x_denominationunit.CreatedBy)
		End If
		End If
        If x_denominationunit.CreatedOn IsNot Nothing Then
		If x_denominationunit.CreatedOn = DateTime.MinValue Then
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		Else
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_denominationunit.CreatedOn)
		End If
		End If
        If x_denominationunit.LastModifiedBy IsNot Nothing Then
		If x_denominationunit.LastModifiedBy = Integer.MinValue Then
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		Else
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_denominationunit.LastModifiedBy)
		End If
		End If
        If x_denominationunit.LastModifiedOn IsNot Nothing Then
		If x_denominationunit.LastModifiedOn = DateTime.MinValue Then
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		Else
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_denominationunit.LastModifiedOn)
		End If
		End If
		If String.IsNullOrEmpty(criteria) Then
		    database.AddInParameter(cmd, database.BuildParameterName("DenominationUnitId"), DbType.Int32, x_denominationunit.DenominationUnitId)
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
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' This method deletes a record from the x_DenominationUnit table.
    ''' </summary>
    ''' <param name="x_denominationunit">The x_denominationunit dto object.</param>
	''' <returns>No of rows deleted.</returns>
    Public Overloads Shared Function Delete(x_denominationunit As x_DenominationUnit) As Integer
		Return Delete(x_denominationunit, Nothing, Nothing, String.Empty)
    End Function

	''' <summary>
	''' This method deletes a record from the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">The x_denominationunit dto object.</param>
	''' <param name="transaction">A transaction object.</param>
	''' <returns>No of rows deleted.</returns>
	Public Overloads Shared Function Delete(x_denominationunit As x_DenominationUnit, transaction As DbTransaction) As Integer
		Return Delete(x_denominationunit, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">The x_denominationunit dto object.</param>
	''' <param name="transaction">A transaction object.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	''' <returns>No of rows deleted.</returns>
    Public Overloads Shared Function Delete(x_denominationunit As x_DenominationUnit, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Delete(x_denominationunit, Nothing, transaction, connectionStringName)
    End Function

	''' <summary>
	''' This method deletes a record from the x_DenominationUnit table.
	''' </summary>
	''' <param name="criteria">The where criteria for the delete operation.</param>
	''' <returns>No of rows deleted.</returns>
	Public Overloads Shared Function Delete(criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_DenominationUnit table.
	''' </summary>
	''' <param name="criteria">The where criteria for the delete operation.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	''' <returns>No of rows deleted.</returns>
	Public Overloads Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method deletes a record from the x_DenominationUnit table.
	''' </summary>
	''' <param name="criteria">The where criteria for the delete operation.</param>
	''' <param name="transaction">A transaction object.</param>
	''' <returns>No of rows deleted.</returns>
	Public Overloads Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function


	''' <summary>
	''' This method deletes a record from the x_DenominationUnit table.
	''' </summary>
	''' <param name="x_denominationunit">The x_denominationunit dto object.</param>
	''' <param name="criteria">The where criteria for the delete operation.</param>
	''' <param name="transaction">A transaction object.</param>
	''' <param name="connectionStringName">Connectionstring name.</param>
	''' <returns>No of rows deleted.</returns>
	Public Overloads Shared Function Delete(x_denominationunit As x_DenominationUnit, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))

        Dim cmd As DbCommand
		Dim sql As New StringBuilder()
		sql.AppendFormat("delete from x_DenominationUnit")
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where DenominationUnitId =  {0}", database.BuildParameterName("DenominationUnitId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		cmd = database.GetSqlStringCommand(sql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(cmd, database.BuildParameterName("DenominationUnitId"), DbType.Int32, x_denominationunit.DenominationUnitId)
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
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve"
	Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_DenominationUnit)
		Dim sql As String = "select * from x_DenominationUnit"
		If Not String.IsNullOrEmpty(criteria) Then
			sql = sql & " where " & criteria
		End If

		Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))

		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = DirectCast(database.ExecuteReader(CommandType.Text, sql), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' Retrieves the entire x_DenominationUnit objects in a List.
	''' </summary>
	''' <returns>Returns a List of x_DenominationUnit objects.</returns>
	Public Overloads Shared Function Retrieve() As List(Of x_DenominationUnit)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieves the x_DenominationUnit objects in a List after applying the criteria.
	''' </summary>
	''' <param name="criteria">The criteria string that needs to be applied.</param>
	''' <returns>Returns a List of matched x_DenominationUnit objects.</returns>
	Public Overloads Shared Function Retrieve(criteria As String) As List(Of x_DenominationUnit)
		Return Retrieve(criteria, String.Empty)
	End Function

#End Region

#Region "RetrieveByKey"

    Public Overloads Shared Function RetrieveByKey(denominationunitid As Integer, connectionStringName As String) As x_DenominationUnit
        Dim lst As List(Of x_DenominationUnit) = Retrieve(String.Format("DenominationUnitId = {0}", denominationunitid), connectionStringName)
        If lst.Count = 0 Then
            Return Nothing
        Else
            Return lst(0)
        End If
    End Function


    Public Overloads Shared Function RetrieveByKey(denominationunitid As Integer) As x_DenominationUnit
        Return RetrieveByKey(denominationunitid, String.Empty)
    End Function

#End Region


#Region "Entity <--> Db Mappings"
	Private Overloads Shared Function BuildList(dataReader As DbDataReader) As List(Of x_DenominationUnit)
		Dim x_denominationunitList As New List(Of x_DenominationUnit)()
		Dim x_denominationunit As x_DenominationUnit

		While dataReader.Read()
			x_denominationunit = New x_DenominationUnit()
			If Not IsDBNull(dataReader("DenominationUnitId")) Then
				x_denominationunit.DenominationUnitId = CInt(dataReader("DenominationUnitId"))
			End If
			If Not IsDBNull(dataReader("DenominationUnit")) Then
				x_denominationunit.DenominationUnit = CStr(dataReader("DenominationUnit"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				x_denominationunit.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				x_denominationunit.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				x_denominationunit.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				x_denominationunit.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			x_denominationunitList.Add(x_denominationunit)
		End While

		Return x_denominationunitList
	End Function

#End Region

#Region "Dynamic BO Methods and Mappers"
	Public Overloads Shared Function ToListOfObjects(dt As DataTable) As List(Of x_DenominationUnit)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim objList As New List(Of x_DenominationUnit)()
		Dim obj As New x_DenominationUnit()
		Dim pArray As Reflection.PropertyInfo() = obj.[GetType]().GetProperties()
		For Each dr As DataRow In dt.Rows
			obj = New x_DenominationUnit()

			For Each objProperty As Reflection.PropertyInfo In pArray
				If dr(objProperty.Name) Is DBNull.Value Then
					objProperty.SetValue(obj, Nothing, Nothing)
				Else
					objProperty.SetValue(obj, dr(objProperty.Name), Nothing)
				End If
			Next
			objList.Add(obj)
		Next
		obj = Nothing
		pArray = Nothing
		Return objList
	End Function

	Public Overloads Shared Function ToDataTable(x_denominationunitList As List(Of x_DenominationUnit)) As DataTable
		If x_denominationunitList.Count = 0 Then
			Return Nothing
		End If

		Dim pArray As Reflection.PropertyInfo() = x_denominationunitList(0).[GetType]().GetProperties()

		Dim dt As New DataTable()
		For i As Integer = 0 To pArray.Length - 1
			Dim objProperty As Reflection.PropertyInfo = pArray(i)
			If objProperty.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(objProperty.Name, Type.[GetType](objProperty.PropertyType.ToString().Substring(objProperty.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(objProperty.Name, objProperty.PropertyType))
			End If
		Next
		Dim dr As DataRow
		For i As Integer = 0 To x_denominationunitList.Count - 1
			Dim x_denominationunit As x_DenominationUnit = x_denominationunitList(i)
			dr = dt.NewRow()
			For j As Integer = 0 To pArray.Length - 1
			    Dim objProperty As Reflection.PropertyInfo = pArray(j)
				If objProperty.GetValue(x_denominationunit, Nothing) Is Nothing Then
					dr(objProperty.Name) = DBNull.Value
				Else
					dr(objProperty.Name) = objProperty.GetValue(x_denominationunit, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		pArray = Nothing
		Return dt
	End Function

#End Region
End Class
End Namespace
