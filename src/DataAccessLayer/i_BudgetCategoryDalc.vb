Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Shared-only data access for the i_BudgetCategory table. Every short overload in each region
	''' only fills in defaults and calls the one full overload that does the work. That overload
	''' builds its Database from the given connection string name, or from
	''' ConfigManager.ConnectionStringName when the name is Nothing or empty.
	''' </summary>
	Public Class i_BudgetCategoryDalc

#Region "Create Method"

    ''' <summary>
    ''' Passes 0 as the identity holder, so a key is generated but not handed back; use an overload
    ''' with a ByRef BudgetCategoryId to receive it.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory)
      Insert(i_budgetcategory, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByVal connectionStringName As String)
      Insert(i_budgetcategory, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The caller's BudgetCategoryId is passed on ByRef, so after the call it holds the identity of
    ''' the inserted row.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByRef BudgetCategoryId As Integer)
      Insert(i_budgetcategory, Nothing, String.Empty, BudgetCategoryId)
    End Sub

    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByVal connectionStringName As String, ByRef BudgetCategoryId As Integer)
      Insert(i_budgetcategory, Nothing, connectionStringName, BudgetCategoryId)
    End Sub

    ''' <summary>
    ''' Runs the insert on the caller's transaction, so the new row commits or rolls back with it,
    ''' while the new key still comes back through BudgetCategoryId.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction, ByRef BudgetCategoryId As Integer)
      Insert(i_budgetcategory, transaction, String.Empty, BudgetCategoryId)
    End Sub

    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
      Insert(i_budgetcategory, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction)
      Insert(i_budgetcategory, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Sends one batch: an INSERT of every column except BudgetCategoryId, then select
    ''' scope_identity(). ExecuteScalar therefore returns the key generated by this insert and not
    ''' one produced in another scope. With a transaction the command joins it and the connection is
    ''' left for the caller to manage.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BudgetCategoryId As Integer)
      Dim database As Database
      If String.IsNullOrEmpty(connectionStringName) = True Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim cmd As DbCommand
      Dim paramValue As Object

      ' create statement
      Dim sqlCommand as New StringBuilder
      
      ' The column list and the values list below must stay in the same order; each placeholder
      ' comes from BuildParameterName, e.g. @CategoryName with a SQL Server database.
      sqlCommand.Append("insert into i_BudgetCategory(")
		  sqlCommand.Append("[CategoryName], [ParentBudgetCategoryId], [SequenceNo], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
      sqlCommand.Append(") values( ")
		  sqlCommand.AppendFormat("{0}", database.BuildParameterName("CategoryName"))
		  sqlCommand.AppendFormat(", {0}", database.BuildParameterName("ParentBudgetCategoryId"))
		  sqlCommand.AppendFormat(", {0}", database.BuildParameterName("SequenceNo"))
		  sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
		  sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
		  sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifyBy"))
		  sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
      sqlCommand.Append(")")
      sqlCommand.Append(" select scope_identity()")

      ' Insert writes every column: a property left as Nothing becomes NULL instead of being left
      ' out, unlike Update, which drops Nothing properties from its SET list.
      cmd = database.GetSqlStringCommand(sqlCommand.ToString())

      ' Param decleration
      If i_budgetcategory.CategoryName IsNot Nothing Then
        paramValue = i_budgetcategory.CategoryName
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("CategoryName"), DbType.String, paramValue)

      If i_budgetcategory.ParentBudgetCategoryId IsNot Nothing Then
        paramValue = i_budgetcategory.ParentBudgetCategoryId
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("ParentBudgetCategoryId"), DbType.Int32, paramValue)

      If i_budgetcategory.SequenceNo IsNot Nothing Then
        paramValue = i_budgetcategory.SequenceNo
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("SequenceNo"), DbType.Int32, paramValue)

      If i_budgetcategory.CreatedBy IsNot Nothing Then
        paramValue = i_budgetcategory.CreatedBy
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

      ' Both Nothing and DateTime.MinValue are stored as NULL, so a date never assigned past its
      ' default is written as NULL rather than as the minimum date.
      If i_budgetcategory.CreatedOn IsNot Nothing AndAlso i_budgetcategory.CreatedOn.Value <> DateTime.MinValue Then
        paramValue = i_budgetcategory.CreatedOn
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

      If i_budgetcategory.LastModifyBy IsNot Nothing Then
        paramValue = i_budgetcategory.LastModifyBy
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)

      If i_budgetcategory.LastModifiedOn IsNot Nothing AndAlso i_budgetcategory.LastModifiedOn.Value <> DateTime.MinValue Then
        paramValue = i_budgetcategory.LastModifiedOn
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

      Try
        If transaction Is Nothing Then
          ' scope_identity() returns a decimal, which CType converts to Integer, e.g. 42.0 becomes
          ' 42.
          BudgetCategoryId = CType(database.ExecuteScalar(cmd), Integer)
        Else
					BudgetCategoryId = CType(database.ExecuteScalar(cmd, transaction), Integer)
        End If
      Catch ex As Exception
        Throw ex
			Finally
				' Closing happens only without a transaction; with one, the connection belongs to
				' the caller, who must still commit or roll back on it.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
      End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Overloads without criteria update the single row whose BudgetCategoryId matches the entity's
    ''' key.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory) As Integer
      Return Update(i_budgetcategory, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction) As Integer
      Return Update(i_budgetcategory, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
      Return Update(i_budgetcategory, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the text after where picks the rows and every matching row receives the same
    ''' values; the entity's BudgetCategoryId is then not used.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory, ByVal criteria As String) As Integer
      Return Update(i_budgetcategory, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
      Return Update(i_budgetcategory, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
      Return Update(i_budgetcategory, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update is partial: a property left as Nothing is omitted from the SET list, so its column
    ''' keeps its stored value, while Int32.MinValue or DateTime.MinValue writes NULL. Returns the
    ''' affected row count from ExecuteNonQuery, or 0 without contacting the database when no
    ''' property is set.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategory As i_BudgetCategory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
      Dim database As Database
      If String.IsNullOrEmpty(connectionStringName) = True Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim cmd As DbCommand

      Dim sqlCommand As New StringBuilder

      If i_budgetcategory.CategoryName IsNot Nothing Then
        ' At this point the builder holds only the SET list, so being non-empty means an earlier
        ' assignment exists and a separator is needed.
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("CategoryName = {0}", database.BuildParameterName("CategoryName"))

				End If

			If i_budgetcategory.ParentBudgetCategoryId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("ParentBudgetCategoryId = {0}", database.BuildParameterName("ParentBudgetCategoryId"))

				End If

			If i_budgetcategory.SequenceNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("SequenceNo = {0}", database.BuildParameterName("SequenceNo"))

				End If

			If i_budgetcategory.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))

				End If

			If i_budgetcategory.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))

				End If

			If i_budgetcategory.LastModifyBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("LastModifyBy = {0}", database.BuildParameterName("LastModifyBy"))

				End If

			If i_budgetcategory.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")

					sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))

				End If

			' No property was set; an UPDATE with an empty SET list is not valid SQL, so 0 rows is
			' reported instead.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' The key placeholder is added only in this branch, which is why the BudgetCategoryId
			' parameter further down is also added only when criteria is empty.
			If String.IsNullOrEmpty(criteria) Then
        sqlCommand.AppendFormat("  where  BudgetCategoryId = {0}", database.BuildParameterName("BudgetCategoryId"))
      Else
        sqlCommand.AppendFormat(" where {0}", criteria)
      End If

      ' The prefix goes in last because the separator checks above relied on the builder starting
      ' empty. Example: with CategoryName and SequenceNo set and no criteria, the text becomes
      ' update i_BudgetCategory set CategoryName = @CategoryName, SequenceNo = @SequenceNo  where
      ' BudgetCategoryId = @BudgetCategoryId.
      sqlCommand.Insert(0, "update i_BudgetCategory set ")

      cmd = database.GetSqlStringCommand(sqlCommand.ToString())

      ' Each condition below mirrors the one that added the matching placeholder; changing one
      ' without the other leaves a placeholder with no value or a parameter the statement never
      ' uses.
      If i_budgetcategory.CategoryName IsNot Nothing Then
        ' A string has no NULL marker here: an empty string is written as an empty string, and
        ' only Nothing leaves the column alone.
        database.AddInParameter(cmd, database.BuildParameterName("CategoryName"), DbType.String, i_budgetcategory.CategoryName)
      End If

      If i_budgetcategory.ParentBudgetCategoryId IsNot Nothing Then
        ' Int32.MinValue means "set this column to NULL", the only way through Update to clear a
        ' nullable integer column, since Nothing means "leave it".
        If i_budgetcategory.ParentBudgetCategoryId.Value = Int32.MinValue Then
          database.AddInParameter(cmd, database.BuildParameterName("ParentBudgetCategoryId"), DbType.Int32, DBNull.Value)
        Else
          database.AddInParameter(cmd, database.BuildParameterName("ParentBudgetCategoryId"), DbType.Int32, i_budgetcategory.ParentBudgetCategoryId)
        End If
      End If

      If i_budgetcategory.SequenceNo IsNot Nothing Then
        If i_budgetcategory.SequenceNo.Value = Int32.MinValue Then
          database.AddInParameter(cmd, database.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
        Else
          database.AddInParameter(cmd, database.BuildParameterName("SequenceNo"), DbType.Int32, i_budgetcategory.SequenceNo)
        End If
      End If

      If i_budgetcategory.CreatedBy IsNot Nothing Then
        If i_budgetcategory.CreatedBy.Value = Int32.MinValue Then
          database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
          database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, i_budgetcategory.CreatedBy)
        End If
      End If

      If i_budgetcategory.CreatedOn IsNot Nothing Then
        ' Same convention for dates: DateTime.MinValue clears the column, any other value is
        ' written as given.
        If i_budgetcategory.CreatedOn.Value = DateTime.MinValue Then
          database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
          database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, i_budgetcategory.CreatedOn)
        End If
      End If

      If i_budgetcategory.LastModifyBy IsNot Nothing Then
        If i_budgetcategory.LastModifyBy.Value = Int32.MinValue Then
          database.AddInParameter(cmd, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
        Else
          database.AddInParameter(cmd, database.BuildParameterName("LastModifyBy"), DbType.Int32, i_budgetcategory.LastModifyBy)
        End If
      End If

      If i_budgetcategory.LastModifiedOn IsNot Nothing Then
        If i_budgetcategory.LastModifiedOn.Value = DateTime.MinValue Then
          database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
          database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_budgetcategory.LastModifiedOn)
        End If
      End If

			If String.IsNullOrEmpty(criteria) Then
				' Supplies the value for the key placeholder added at the where step; with
				' criteria there is no such placeholder, so no key parameter is added.
				database.AddInParameter(cmd, database.BuildParameterName("BudgetCategoryId"), DbType.Int32, i_budgetcategory.BudgetCategoryId)
			End If

      'Finally Execute Non Query.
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

#Region "Delete Methods"
    ''' <summary>
    ''' Deletes by the entity's key; the entity must not be Nothing on this path because its
    ''' BudgetCategoryId is read.
    ''' </summary>
    Public Shared Function Delete(ByVal i_budgetcategory As i_BudgetCategory) As Integer
      Return Delete(i_budgetcategory, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction) As Integer
      Return Delete(i_budgetcategory, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal i_budgetcategory As i_BudgetCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
      Return Delete(i_budgetcategory, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching the criteria text; no entity is needed.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
      Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
      Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
      Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows deleted. With empty criteria the WHERE compares against the
    ''' entity's key, so passing Nothing for both the entity and the criteria raises a
    ''' NullReferenceException when the key is read.
    ''' </summary>
    Public Shared Function Delete(ByVal i_budgetcategory As i_BudgetCategory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
      Dim database As Database
      If String.IsNullOrEmpty(connectionStringName) = True Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim cmd As DbCommand

      ' create statement
      Dim sqlCommand as New StringBuilder
			sqlCommand.AppendFormat("delete from i_BudgetCategory")

      If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where BudgetCategoryId =  {0}", database.BuildParameterName("BudgetCategoryId"))
      Else
        sqlCommand.AppendFormat(" where {0}", criteria)
      End If

      cmd = database.GetSqlStringCommand(sqlCommand.ToString())
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("BudgetCategoryId"), DbType.Int32, i_budgetcategory.BudgetCategoryId)
			End If

      'Finally Execute Non Query.
      Try
        ' As in Insert and Update, a transaction makes the delete part of the caller's unit of
        ' work.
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

#Region "Retrieve Methods"

    ''' <summary>
    ''' Returns every column of the matching rows, or of all rows when criteria is empty; criteria
    ''' is appended as is after where, so it must be valid SQL for this table. The reader is closed
    ''' in Finally whether BuildList succeeds or throws.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_BudgetCategory)
      Dim database As Database
      Dim sqlCommand As String = "select * from i_BudgetCategory"
      If String.IsNullOrEmpty(criteria) = False Then
        sqlCommand = sqlCommand + " where " + criteria
      End If
      If String.IsNullOrEmpty(connectionStringName) = True Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dataReader As DbDataReader = Nothing
      Try
        ' ExecuteReader is typed as IDataReader; DirectCast requires the provider's reader to be a
        ' DbDataReader, which BuildList takes.
        dataReader = DirectCast(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
        Return BuildList(dataReader)
      Catch ex As Exception
        Throw ex
      Finally
        If (Not dataReader Is Nothing) Then
          If Not dataReader.IsClosed Then
            dataReader.Close()
          End If
        End If
      End Try
    End Function

    Public Shared Function Retrieve() As List(Of i_BudgetCategory)
      Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_BudgetCategory)
      Return Retrieve(criteria, String.Empty)
    End Function

    Public Shared Function RetrieveByKey(ByVal budgetcategoryid As Integer, ByVal connectionStringName As String) As i_BudgetCategory
      ' The key is formatted into criteria text, e.g. 7 gives where BudgetCategoryId = 7. Returns
      ' Nothing when no row matches, otherwise the first row found.
      Dim metaInfo As List(Of i_BudgetCategory) = Retrieve(String.Format("BudgetCategoryId = {0}", budgetcategoryid), connectionStringName)

      If metaInfo.Count = 0 Then
        Return Nothing
      Else
        Return metaInfo(0)
      End If
    End Function

    Public Shared Function RetrieveByKey(ByVal budgetcategoryid As Integer) As i_BudgetCategory
      Return RetrieveByKey(budgetcategoryid, String.Empty)
    End Function


    ''' <summary>
    ''' Copies each row, in reader order, into a new entity by column name, so the result set must
    ''' contain every column named here. A NULL column leaves the property at whatever a new
    ''' instance holds. Returns an empty list, not Nothing, when there are no rows.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_BudgetCategory)
      Dim i_budgetcategoryList As List(Of i_BudgetCategory) = New List(Of i_BudgetCategory)()
      While dataReader.Read()
        Dim i_budgetcategory As i_BudgetCategory = New i_BudgetCategory()

				If Not IsDBNull(dataReader("BudgetCategoryId")) Then
					 i_budgetcategory.BudgetCategoryId = Convert.ToInt32(dataReader("BudgetCategoryId"))
				End If
				If Not IsDBNull(dataReader("CategoryName")) Then
					 i_budgetcategory.CategoryName = Convert.ToString(dataReader("CategoryName"))
				End If
				If Not IsDBNull(dataReader("ParentBudgetCategoryId")) Then
					 i_budgetcategory.ParentBudgetCategoryId = Convert.ToInt32(dataReader("ParentBudgetCategoryId"))
				End If
				If Not IsDBNull(dataReader("SequenceNo")) Then
					 i_budgetcategory.SequenceNo = Convert.ToInt32(dataReader("SequenceNo"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					 i_budgetcategory.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					 i_budgetcategory.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifyBy")) Then
					 i_budgetcategory.LastModifyBy = Convert.ToInt32(dataReader("LastModifyBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					 i_budgetcategory.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
				End If

				i_budgetcategoryList.Add(i_budgetcategory)
      End While
      Return i_budgetcategoryList
    End Function
		
#End Region
		
#Region "ToEntityList Method"
		
		''' <summary>
		''' Maps rows to entities by reflection: every public property of i_BudgetCategory is read
		''' from the column with the same name, so a missing column raises an error, and each column
		''' value must be assignable to its property's type. Returns Nothing, not an empty list, for
		''' a table without rows.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of i_BudgetCategory)
			If dt.Rows.Count = 0 Then

				Return Nothing
			Else

			    Dim objList As List(Of i_BudgetCategory) = New List(Of i_BudgetCategory)()
					Dim obj As New i_BudgetCategory()
					' The property list is read once from a throwaway instance and reused for
					' every row.
					Dim pis() As PropertyInfo = obj.[GetType]().GetProperties()

					Dim objRow As DataRow
					Dim k As Integer = 0
					Do While k < dt.Rows.Count
							objRow = dt.Rows(k)
							obj = New i_BudgetCategory()

							For l As Integer = 0 To pis.Length - 1
									Dim _pi As PropertyInfo = pis(l)

									' DBNull becomes Nothing, which leaves a Nullable property
									' without a value.
									If objRow(_pi.Name) Is DBNull.Value Then
											_pi.SetValue(obj, Nothing, Nothing)
									Else
											_pi.SetValue(obj, objRow(_pi.Name), Nothing)
									End If
							Next
							objList.Add(obj)
							k = k + 1
					Loop
					obj = Nothing
					pis = Nothing
					Return objList
			End If
		End Function

#End Region

#Region "ToDataTable Method"
		
		''' <summary>
		''' Builds a table with one column per public property of the first item's runtime type and
		''' one row per item, in list order. Returns Nothing for an empty list.
		''' </summary>
		Public Shared Function ToDataTable(ByVal i_budgetcategoryList As List(Of i_BudgetCategory)) As DataTable
			If i_budgetcategoryList.Count = 0 Then

				Return Nothing
			Else

				Dim obj As i_BudgetCategory
				Dim properties() As PropertyInfo = i_budgetcategoryList(0).[GetType]().GetProperties()

				Dim dataTable_Renamed As New DataTable()
				Dim i As Integer = 0
				Do While i < properties.Length
					Dim pi As PropertyInfo = properties(i)

					' DataColumn does not accept Nullable(Of T), so the type is unwrapped through
					' its name: System.Nullable`1[System.Int32] becomes System.Int32 after cutting
					' from the first [ and removing the brackets. Type.GetType then resolves it
					' without throwing and ignoring case.
					If pi.PropertyType.IsGenericType Then
							dataTable_Renamed.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
							dataTable_Renamed.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
					End If

					i += 1
				Loop

				Dim dataRow As DataRow
				i = 0
				Do While i < i_budgetcategoryList.Count
						obj = i_budgetcategoryList(i)
						dataRow = dataTable_Renamed.NewRow()

						For j As Integer = 0 To properties.Length - 1
                Dim _pi As PropertyInfo = properties(j)

								' A Nothing value is stored as DBNull.Value, the form a DataRow
								' uses for missing values.
								If _pi.GetValue(obj, Nothing) Is Nothing Then
										dataRow(_pi.Name) = DBNull.Value
								Else
										dataRow(_pi.Name) = _pi.GetValue(obj, Nothing)
								End If
						Next
						dataTable_Renamed.Rows.Add(dataRow)
						i += 1
				Loop
				dataRow = Nothing
				properties = Nothing
				Return dataTable_Renamed
		End If
	End Function
		
#End Region
		
	End Class
End Namespace
