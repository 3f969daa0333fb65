Imports System.Data.Common
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

	''' <summary>
	''' Data access class for table "x_EDLLoanDetailColumn".
	''' </summary>
	Public Class x_EDLLoanDetailColumnDalc

#Region "Insert methods"

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted into the table.</param>
		''' <remarks>Updates the source object with the values returned from the database</remarks>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn)
			' The identity produced by the insert is received into this local variable and then
			' discarded.
			Dim EDLLoanDetailColumnId As Integer = 0
			Insert(x_edlloandetailcolumn, Nothing, String.Empty, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table using the connection string name.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted into the table.</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <remarks>Updates the source object with the values returned from the database</remarks>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal connectionStringName As String)
			Dim EDLLoanDetailColumnId As Integer = 0
			Insert(x_edlloandetailcolumn, Nothing, connectionStringName, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted into the table.</param>
		''' <param name="EDLLoanDetailColumnId">The identifier value returned from the database after the record is inserted.</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByRef EDLLoanDetailColumnId As Integer)
			Insert(x_edlloandetailcolumn, Nothing, String.Empty, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table using the connection string name.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted into the table.</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <param name="EDLLoanDetailColumnId">The identifier value returned from the database after the record is inserted.</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal connectionStringName As String, ByRef EDLLoanDetailColumnId As Integer)
			Insert(x_edlloandetailcolumn, Nothing, connectionStringName, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted, passed as a Model object.</param>
		''' <param name="EDLLoanDetailColumnId">The identifier value returned from the database after the record is inserted.</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction, ByRef EDLLoanDetailColumnId As Integer)
			Insert(x_edlloandetailcolumn, transaction, String.Empty, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted, passed as a Model object.</param>
		''' <param name="transaction">The database transaction object</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim EDLLoanDetailColumnId As Integer = 0
			Insert(x_edlloandetailcolumn, transaction, connectionStringName, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted, passed as a Model object.</param>
		''' <param name="transaction">The database transaction object</param>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction)
			Dim EDLLoanDetailColumnId As Integer = 0
			Insert(x_edlloandetailcolumn, transaction, String.Empty, EDLLoanDetailColumnId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be inserted, passed as a Model object.</param>
		''' <param name="transaction">The database transaction object</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <param name="EDLLoanDetailColumnId">The identifier value returned from the database after the record is inserted.</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub Insert(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EDLLoanDetailColumnId As Integer)


			' An empty or Nothing connection string name falls back to
			' ConfigManager.ConnectionStringName. Every other overload routes here, so this is the
			' only place the insert SQL and its parameters are built.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlQuery As New StringBuilder

			' The column list, the placeholders and the parameters added below must stay in the
			' same order and cover the same thirteen columns. EDLLoanDetailColumnId is left out
			' because the database assigns it.
			sqlQuery.Append("insert into x_EDLLoanDetailColumn(")
			sqlQuery.Append("[Code], [Description], [SequenceNo], [IsEnabled], [IsReadOnly], [IsBold], [TextMaxLength], [TextAlignment], [TextDataType], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("Code"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Description"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsEnabled"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsReadOnly"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TextMaxLength"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TextAlignment"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TextDataType"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			' Running "select scope_identity()" in the same batch returns the identity value
			' created by this insert and not one from another scope, and ExecuteScalar reads it as
			' the first column of the first row.
			sqlQuery.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


			Dim parameterValue As Object = Nothing
			' Properties that are Nothing are sent as DBNull, so the column receives an explicit
			' NULL rather than any default the table may define. parameterValue is reassigned in
			' both branches of every test, so no value carries over from one column to the next.
			If x_edlloandetailcolumn.Code IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.Code
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, parameterValue)

			If x_edlloandetailcolumn.Description IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.Description
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, parameterValue)

			If x_edlloandetailcolumn.SequenceNo IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.SequenceNo
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.IsEnabled IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.IsEnabled
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsEnabled"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.IsReadOnly IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.IsReadOnly
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsReadOnly"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.IsBold IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.IsBold
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.TextMaxLength IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.TextMaxLength
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TextMaxLength"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.TextAlignment IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.TextAlignment
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TextAlignment"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.TextDataType IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.TextDataType
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TextDataType"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.CreatedBy IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.CreatedOn IsNot Nothing AndAlso x_edlloandetailcolumn.CreatedOn.Value <> DateTime.MinValue Then
				parameterValue = x_edlloandetailcolumn.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

			If x_edlloandetailcolumn.LastModifiedBy IsNot Nothing Then
				parameterValue = x_edlloandetailcolumn.LastModifiedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

			If x_edlloandetailcolumn.LastModifiedOn IsNot Nothing AndAlso x_edlloandetailcolumn.LastModifiedOn.Value <> DateTime.MinValue Then
				parameterValue = x_edlloandetailcolumn.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

			Try
				If transaction Is Nothing Then
					' The new identity reaches the caller only through the ByRef
					' EDLLoanDetailColumnId argument. The overloads without that argument pass a
					' local variable, so the value is dropped.
					EDLLoanDetailColumnId = CInt(db.ExecuteScalar(dbCommand))
				Else
					EDLLoanDetailColumnId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' When a transaction is passed, its connection belongs to the caller and must stay
				' open for the caller's later commands and commit. The connection is closed here
				' only when this method ran outside a transaction.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update methods"

		''' <summary>
		''' Updates a record in the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn) As Integer

			' Passing no criteria makes the full overload match the row on the record's
			' EDLLoanDetailColumnId.
			Return Update(x_edlloandetailcolumn, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction) As Integer

			Return Update(x_edlloandetailcolumn, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		''' <param name="transaction">The database transaction object</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Update(x_edlloandetailcolumn, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates records in the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		''' <param name="criteria">Criteria to identify which records to update in the database</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal criteria As String) As Integer

			Return Update(x_edlloandetailcolumn, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates records in the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		''' <param name="criteria">Criteria to identify which records to update in the database</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Update(x_edlloandetailcolumn, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates records in the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		''' <param name="criteria">Criteria to identify which records to update in the database</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Update(x_edlloandetailcolumn, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates records in the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be updated in the table</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <param name="criteria">Criteria to identify which records to update in the database</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Update(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Updates either one row by its key or every row matched by criteria, and returns the
			' number of rows affected as reported by ExecuteNonQuery.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlQuery As New StringBuilder

			' Only properties that are not Nothing become assignments, so a record with just Code
			' and IsBold set produces "Code = @Code, IsBold = @IsBold".
			If x_edlloandetailcolumn.Code IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			If x_edlloandetailcolumn.Description IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
			End If
			If x_edlloandetailcolumn.SequenceNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
			End If
			If x_edlloandetailcolumn.IsEnabled IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsEnabled = {0}", db.BuildParameterName("IsEnabled"))
			End If
			If x_edlloandetailcolumn.IsReadOnly IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsReadOnly = {0}", db.BuildParameterName("IsReadOnly"))
			End If
			If x_edlloandetailcolumn.IsBold IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
			End If
			If x_edlloandetailcolumn.TextMaxLength IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("TextMaxLength = {0}", db.BuildParameterName("TextMaxLength"))
			End If
			If x_edlloandetailcolumn.TextAlignment IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("TextAlignment = {0}", db.BuildParameterName("TextAlignment"))
			End If
			If x_edlloandetailcolumn.TextDataType IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("TextDataType = {0}", db.BuildParameterName("TextDataType"))
			End If
			If x_edlloandetailcolumn.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_edlloandetailcolumn.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_edlloandetailcolumn.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_edlloandetailcolumn.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' With no criteria the row is matched on the record's own key. With criteria, that
			' text is used verbatim as the where condition, the record's key is ignored, and every
			' matching row receives the same values.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  EDLLoanDetailColumnId = {0}", db.BuildParameterName("EDLLoanDetailColumnId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted at the front only after every assignment and
			' the where clause are in place. The emptiness checks above must see only the
			' assignments, so that the first one gets no leading comma and each later one gets ",
			' ".
			sqlQuery.Insert(0, "update x_EDLLoanDetailColumn set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' Parameters must be added under exactly the same Nothing tests as the assignments in
			' the set clause, so that every name in the SQL has a matching parameter and no extra
			' ones are added. Code and Description have no sentinel value, so this method can only
			' give them a new value, never NULL.
			If x_edlloandetailcolumn.Code IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, x_edlloandetailcolumn.Code)
			End If
			If x_edlloandetailcolumn.Description IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, x_edlloandetailcolumn.Description)
			End If
			If x_edlloandetailcolumn.SequenceNo IsNot Nothing Then
				' Nothing means "leave this column unchanged", so a field is cleared to NULL by
				' setting it to Int32.MinValue. For example, SequenceNo = Int32.MinValue writes
				' NULL, while SequenceNo = Nothing leaves the stored value as it is.
				If x_edlloandetailcolumn.SequenceNo.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, x_edlloandetailcolumn.SequenceNo)
				End If
			End If
			If x_edlloandetailcolumn.IsEnabled IsNot Nothing Then
				If x_edlloandetailcolumn.IsEnabled.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsEnabled"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsEnabled"), DbType.Int32, x_edlloandetailcolumn.IsEnabled)
				End If
			End If
			If x_edlloandetailcolumn.IsReadOnly IsNot Nothing Then
				If x_edlloandetailcolumn.IsReadOnly.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsReadOnly"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsReadOnly"), DbType.Int32, x_edlloandetailcolumn.IsReadOnly)
				End If
			End If
			If x_edlloandetailcolumn.IsBold IsNot Nothing Then
				If x_edlloandetailcolumn.IsBold.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, x_edlloandetailcolumn.IsBold)
				End If
			End If
			If x_edlloandetailcolumn.TextMaxLength IsNot Nothing Then
				If x_edlloandetailcolumn.TextMaxLength.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TextMaxLength"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TextMaxLength"), DbType.Int32, x_edlloandetailcolumn.TextMaxLength)
				End If
			End If
			If x_edlloandetailcolumn.TextAlignment IsNot Nothing Then
				If x_edlloandetailcolumn.TextAlignment.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TextAlignment"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TextAlignment"), DbType.Int32, x_edlloandetailcolumn.TextAlignment)
				End If
			End If
			If x_edlloandetailcolumn.TextDataType IsNot Nothing Then
				If x_edlloandetailcolumn.TextDataType.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TextDataType"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TextDataType"), DbType.Int32, x_edlloandetailcolumn.TextDataType)
				End If
			End If
			If x_edlloandetailcolumn.CreatedBy IsNot Nothing Then
				If x_edlloandetailcolumn.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_edlloandetailcolumn.CreatedBy)
				End If
			End If
			If x_edlloandetailcolumn.CreatedOn IsNot Nothing Then
				' The date fields use DateTime.MinValue for the same purpose: that value writes
				' NULL, while Nothing leaves the column untouched.
				If x_edlloandetailcolumn.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_edlloandetailcolumn.CreatedOn)
				End If
			End If
			If x_edlloandetailcolumn.LastModifiedBy IsNot Nothing Then
				If x_edlloandetailcolumn.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_edlloandetailcolumn.LastModifiedBy)
				End If
			End If
			If x_edlloandetailcolumn.LastModifiedOn IsNot Nothing Then
				If x_edlloandetailcolumn.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_edlloandetailcolumn.LastModifiedOn)
				End If
			End If

			' The key parameter is added only when the where clause above refers to it, which is
			' when no criteria were given.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailColumnId"), DbType.Int32, x_edlloandetailcolumn.EDLLoanDetailColumnId)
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
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try

		End Function

#End Region

#Region "Delete methods"
		''' <summary>
		''' Deletes a record from the "x_EDLLoanDetailColumn" table by its primary key.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be deleted from the table</param>
		Public Overloads Shared Function Delete(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn) As Integer

			' Passing no criteria makes the full overload delete by the record's
			' EDLLoanDetailColumnId, so the record argument must not be Nothing.
			Return Delete(x_edlloandetailcolumn, Nothing, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Deletes a record from the "x_EDLLoanDetailColumn" table by its primary key.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be deleted from the table</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Delete(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction) As Integer

			Return Delete(x_edlloandetailcolumn, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the "x_EDLLoanDetailColumn" table by its primary key.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be deleted from the table</param>
		''' <param name="transaction">The database transaction object</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Delete(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Delete(x_edlloandetailcolumn, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="criteria">Criteria to identify which records to delete from the database</param>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

			' The criteria-only overloads pass Nothing for the record, so they rely on a non-empty
			' criteria to avoid reading a key.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="criteria">Criteria to identify which records to delete from the database</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="criteria">Criteria to identify which records to delete from the database</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes records from the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="x_edlloandetailcolumn">Record to be deleted from the table</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <param name="criteria">Criteria to identify which records to delete from the database</param>
		''' <param name="transaction">The database transaction object</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Delete(ByVal x_edlloandetailcolumn As x_EDLLoanDetailColumn, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			' Deletes either one row by its key or every row matched by criteria, and returns the
			' number of rows deleted. When criteria is empty, the record argument must not be
			' Nothing, because its key is read to build the parameter.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlQuery As New StringBuilder

			sqlQuery.AppendFormat("delete from x_EDLLoanDetailColumn")

			' Criteria text is appended verbatim after "where", so it must be a complete SQL
			' condition over this table's columns.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where EDLLoanDetailColumnId =  {0}", db.BuildParameterName("EDLLoanDetailColumnId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailColumnId"), DbType.Int32, x_edlloandetailcolumn.EDLLoanDetailColumnId)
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
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

#End Region

#Region "Retrieve methods"

		''' <summary>
		''' Retrieves records from the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="criteria">Criteria to be used to choose the appropriate records that need to be retrieved from the database</param>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		''' <remarks></remarks>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EDLLoanDetailColumn)
			Dim db As Database

			' Without criteria every row in the table is returned. With criteria, the text is
			' appended verbatim as the where condition.
			Dim sqlQuery As String = "select * from x_EDLLoanDetailColumn"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " + criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader keeps its connection busy until it is closed, so it is closed here
				' even when BuildList throws part way through reading.
				If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' Retrieves all records from the "x_EDLLoanDetailColumn" table.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of x_EDLLoanDetailColumn)
			' With empty criteria and an empty connection string name, this returns every row from
			' the default database.
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records from the "x_EDLLoanDetailColumn" table which meet the criteria specified.
		''' </summary>
		''' <param name="criteria">Criteria to be used to choose the appropriate records that need to be retrieved from the database</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_EDLLoanDetailColumn)
			Return Retrieve(criteria, String.Empty)
		End Function


		''' <overloads>
		''' Retrieves a record from the "x_EDLLoanDetailColumn" table by its primary key.
		''' </overloads>
		''' <param name="connectionStringName">The database connection string name. This connection string must be present in the app/web.config and should point to the appropriate database.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal edlloandetailcolumnid As Integer, ByVal connectionStringName As String) As x_EDLLoanDetailColumn

			' The key is an Integer, so the criteria text contains digits only. For example, 42
			' gives "EDLLoanDetailColumnId = 42". Only the first match is returned, and Nothing is
			' returned when no row matches.
			Dim x_edlloandetailcolumns As List(Of x_EDLLoanDetailColumn) = Retrieve(String.Format("EDLLoanDetailColumnId = {0}", edlloandetailcolumnid), connectionStringName)
			If x_edlloandetailcolumns.Count = 0 Then
				Return Nothing
			Else
				Return x_edlloandetailcolumns(0)
			End If
		End Function

		''' <overloads>
		''' Retrieves a record from the "x_EDLLoanDetailColumn" table by its primary key.
		''' </overloads>
		''' <remarks></remarks>
		Public Overloads Shared Function RetrieveByKey(ByVal edlloandetailcolumnid As Integer) As x_EDLLoanDetailColumn

			Return RetrieveByKey(edlloandetailcolumnid, String.Empty)
		End Function

#End Region

#Region "Private methods"

		''' <summary>
		''' Each column is looked up by name, so the select must return columns with exactly these
		''' names. A DBNull column leaves that property at whatever value the new object starts
		''' with.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_EDLLoanDetailColumn)
			Dim x_edlloandetailcolumns As New List(Of x_EDLLoanDetailColumn)

			While dataReader.Read()
				Dim x_edlloandetailcolumn As New x_EDLLoanDetailColumn()

				If Not IsDBNull(dataReader("EDLLoanDetailColumnId")) Then
					x_edlloandetailcolumn.EDLLoanDetailColumnId = CInt(dataReader("EDLLoanDetailColumnId"))
				End If

				If Not IsDBNull(dataReader("Code")) Then
					x_edlloandetailcolumn.Code = CStr(dataReader("Code"))
				End If

				If Not IsDBNull(dataReader("Description")) Then
					x_edlloandetailcolumn.Description = CStr(dataReader("Description"))
				End If

				If Not IsDBNull(dataReader("SequenceNo")) Then
					x_edlloandetailcolumn.SequenceNo = CInt(dataReader("SequenceNo"))
				End If

				If Not IsDBNull(dataReader("IsEnabled")) Then
					x_edlloandetailcolumn.IsEnabled = CInt(dataReader("IsEnabled"))
				End If

				If Not IsDBNull(dataReader("IsReadOnly")) Then
					x_edlloandetailcolumn.IsReadOnly = CInt(dataReader("IsReadOnly"))
				End If

				If Not IsDBNull(dataReader("IsBold")) Then
					x_edlloandetailcolumn.IsBold = CInt(dataReader("IsBold"))
				End If

				If Not IsDBNull(dataReader("TextMaxLength")) Then
					x_edlloandetailcolumn.TextMaxLength = CInt(dataReader("TextMaxLength"))
				End If

				If Not IsDBNull(dataReader("TextAlignment")) Then
					x_edlloandetailcolumn.TextAlignment = CInt(dataReader("TextAlignment"))
				End If

				If Not IsDBNull(dataReader("TextDataType")) Then
					x_edlloandetailcolumn.TextDataType = CInt(dataReader("TextDataType"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_edlloandetailcolumn.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_edlloandetailcolumn.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_edlloandetailcolumn.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_edlloandetailcolumn.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				x_edlloandetailcolumns.Add(x_edlloandetailcolumn)
			End While

			Return x_edlloandetailcolumns

		End Function

		''' <summary>
		''' Converts List of DataTable into List of Model objects For "x_EDLLoanDetailColumn" table
		''' </summary>
		''' <param name="dt">Datatable to be converted to List of Model objects</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EDLLoanDetailColumn)

			' An empty table returns Nothing rather than an empty list, so callers must test for
			' Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim x_edlloandetailcolumns As New List(Of x_EDLLoanDetailColumn)
			Dim row As DataRow
			Dim x_edlloandetailcolumn As New x_EDLLoanDetailColumn()
			' The instance created just above exists only to read the property list, which is
			' shared by all rows. Every public property must have a column of the same name in the
			' table.
			Dim pros As System.Reflection.PropertyInfo() = x_edlloandetailcolumn.[GetType]().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				x_edlloandetailcolumn = New x_EDLLoanDetailColumn()
				For Each info As System.Reflection.PropertyInfo In pros
					If row(info.Name) Is DBNull.Value Then
						info.SetValue(x_edlloandetailcolumn, Nothing, Nothing)
					Else
						' SetValue assigns the cell value without conversion, so each column's
						' type must already fit its property. For example, an Int32 column fits an
						' Integer or Nullable(Of Integer) property, but a String column does not.
						info.SetValue(x_edlloandetailcolumn, row(info.Name), Nothing)
					End If
				Next
				x_edlloandetailcolumns.Add(x_edlloandetailcolumn)
			Next
			x_edlloandetailcolumn = Nothing
			pros = Nothing

			Return x_edlloandetailcolumns
		End Function

		''' <summary>
		''' Converts List of Model objects Into DataTable For "x_EDLLoanDetailColumn" table.
		''' </summary>
		''' <param name="x_edlloandetailcolumnList">List of Model objects to be converted to DataTable</param>
		Public Shared Function ToDataTable(ByVal x_edlloandetailcolumnList As List(Of x_EDLLoanDetailColumn)) As DataTable

			' An empty list returns Nothing rather than an empty table.
			If x_edlloandetailcolumnList.Count = 0 Then
				Return Nothing
			End If
			' The columns are taken from the runtime type of the first item. Every item is then
			' read through those same PropertyInfo objects, so all items must share that type.
			Dim pros As System.Reflection.PropertyInfo() = x_edlloandetailcolumnList(0).[GetType]().GetProperties()
			'Creating Table
			Dim dt As New DataTable()
			Dim row As DataRow
			For i As Integer = 0 To pros.Length - 1
				If pros(i).PropertyType.IsGenericType Then
					' DataColumn does not accept Nullable types, so for a generic property the
					' inner type name is cut out of the type's text form. For example,
					' "System.Nullable`1[System.Int32]" is cut from "[" to give "[System.Int32]",
					' and removing the brackets leaves "System.Int32". The lookup ignores case and
					' does not throw when the name is not found.
					dt.Columns.Add(New DataColumn(pros(i).Name, Type.[GetType](pros(i).PropertyType.ToString().Substring(pros(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pros(i).Name, pros(i).PropertyType))
				End If
			Next

			For i As Integer = 0 To x_edlloandetailcolumnList.Count - 1
				Dim x_edlloandetailcolumn As x_EDLLoanDetailColumn = x_edlloandetailcolumnList(i)
				row = dt.NewRow()
				For Each info As System.Reflection.PropertyInfo In pros
					' A property that is Nothing is stored as DBNull, which is how DataRow
					' represents a missing value. ToListOfObjects turns DBNull back into Nothing.
					If info.GetValue(x_edlloandetailcolumn, Nothing) Is Nothing Then
						row(info.Name) = DBNull.Value
					Else
						row(info.Name) = info.GetValue(x_edlloandetailcolumn, Nothing)
					End If
				Next
				dt.Rows.Add(row)
			Next
			row = Nothing
			pros = Nothing

			Return dt
		End Function

#End Region

	End Class


End Namespace
