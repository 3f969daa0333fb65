Imports System.Data.Common
Imports System.Text

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

#Region " p_OperatorDalc "

''' <summary>
''' This class is used to perform database related activities like Insert, Update, Delete and Retrieve based on the p_Operator class.
''' </summary>
Public Class p_OperatorDalc

#Region " Insert Methods "
	''' <summary>
	''' This method uses an instance of p_Operator class and inserts its values in the database.
	''' </summary>
	''' <param name="p_operator">An instance of p_Operator class that contains values to be inserted.</param>
    Public Shared Sub Insert(ByVal p_operator As p_Operator)
        ' Each overload without a ByRef OperatorId passes a throwaway local, so the identity
        ' produced by the insert is read but discarded; every overload funnels into the
        ' four-argument Insert.
        Dim OperatorId As Integer = 0
        Insert(p_operator, Nothing, String.Empty, OperatorId)
    End Sub

    Public Shared Sub Insert(ByVal p_operator As p_Operator, ByVal connectionStringName As String)
        Dim OperatorId As Integer = 0
        Insert(p_operator, Nothing, connectionStringName, OperatorId)
    End Sub

    ''' <summary>
    ''' The caller's OperatorId variable receives the identity value generated for the new row once
    ''' the insert succeeds.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_operator As p_Operator, ByRef OperatorId As Integer)
        Insert(p_operator, Nothing, String.Empty, OperatorId)
    End Sub

    Public Shared Sub Insert(ByVal p_operator As p_Operator, ByVal connectionStringName As String, ByRef OperatorId As Integer)
        Insert(p_operator, Nothing, connectionStringName, OperatorId)
    End Sub

    ''' <summary>
    ''' Passing a transaction makes the insert run on that transaction's connection, and the Finally
    ''' block then leaves that connection open for the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction, ByRef OperatorId As Integer)
        Insert(p_operator, transaction, String.Empty, OperatorId)
    End Sub

    Public Shared Sub Insert(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim OperatorId As Integer = 0
        Insert(p_operator, transaction, connectionStringName, OperatorId)
    End Sub

    Public Shared Sub Insert(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction)
        Dim OperatorId As Integer = 0
        Insert(p_operator, transaction, String.Empty, OperatorId)
    End Sub

	''' <summary>
	''' Builds a parameterised INSERT for every column except OperatorId, binds each property
	''' (absent values become DBNull), runs it together with a SELECT of the new identity, and
	''' writes that identity to OperatorId. With no transaction the command gets its own connection,
	''' which is closed afterwards.
	''' </summary>
	Public Shared Sub Insert(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef OperatorId As Integer)
		' Create a database instance.
		Dim database As Database

		' An empty or Nothing connectionStringName falls back to the key held by
		' ConfigManager.ConnectionStringName. Otherwise the given key is used, which lets callers
		' target another configured database.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Create command object from SQL query.

		Dim objectCommand As DbCommand
		Dim objectValue As Object

		Dim builder As New StringBuilder

		builder.Append("insert into p_Operator(")

		' OperatorId is left out of the column list because the database generates it. The eight
		' columns here must stay in the same order as the eight placeholders appended below.
		builder.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		builder.Append(") values( ")

        ' Placeholders are built with BuildParameterName so that they carry the same provider
        ' prefix as the parameter names given to AddInParameter later. A mismatch between the two
        ' would leave a parameter unbound.
        builder.AppendFormat("{0}", database.BuildParameterName("Code"))
        builder.AppendFormat(", {0}", database.BuildParameterName("Name"))
        builder.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
        builder.AppendFormat(", {0}", database.BuildParameterName("Status"))
        builder.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
        builder.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
        builder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
        builder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
		builder.Append(")")
		' The trailing SELECT runs in the same batch, so ExecuteScalar returns the identity
		' generated by this insert rather than the insert's row count.
		builder.Append(" select scope_identity()")

		objectCommand = database.GetSqlStringCommand(builder.ToString)

		' String properties that are Nothing are sent as DBNull, so the column is stored as NULL.
		' An empty string is not Nothing and is stored as an empty string.
		If Not (p_operator.Code Is Nothing) Then
			objectValue = p_operator.Code
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("Code"), DbType.String, objectValue)

		If Not (p_operator.Name Is Nothing) Then
			objectValue = p_operator.Name
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("Name"), DbType.String, objectValue)

		If Not (p_operator.Remarks Is Nothing) Then
			objectValue = p_operator.Remarks
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("Remarks"), DbType.String, objectValue)

		' For the nullable integers, only a missing value becomes NULL here. Int32.MinValue is
		' inserted as an ordinary number, unlike in Update, where it means NULL.
		If (p_operator.Status.HasValue) Then
			objectValue = p_operator.Status
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("Status"), DbType.Int32, objectValue)

		If (p_operator.CreatedBy.HasValue) Then
			objectValue = p_operator.CreatedBy
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

		' A CreatedOn equal to DateTime.MinValue is treated like a missing value and sent as
		' DBNull. Because the column is listed explicitly, it is stored as NULL and any column
		' default does not apply.
		If (p_operator.CreatedOn.HasValue AndAlso p_operator.CreatedOn.Value <> DateTime.MinValue) Then
			objectValue = p_operator.CreatedOn
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

		If (p_operator.LastModifiedBy.HasValue) Then
			objectValue = p_operator.LastModifiedBy
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

		If (p_operator.LastModifiedOn.HasValue AndAlso p_operator.LastModifiedOn.Value <> DateTime.MinValue) Then
			objectValue = p_operator.LastModifiedOn
		Else
			objectValue = DBNull.Value
		End If
		database.AddInParameter(objectCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

		Try
			' Execute.
			If (transaction Is Nothing) Then
				' SCOPE_IDENTITY yields a numeric value rather than an Int32, so CInt converts it;
				' a DirectCast would fail here. If the insert throws, OperatorId keeps the value
				' it had on entry.
				OperatorId = CInt(database.ExecuteScalar(objectCommand))
			Else
				OperatorId = CInt(database.ExecuteScalar(objectCommand, transaction))
			End If

		Catch ex As Exception
			' Throw original exception.
			Throw ex

		Finally
			' The connection is closed only when this method owns it. Inside a caller's
			' transaction it must stay open so that later commands and the commit or rollback can
			' still use it.
			If (transaction Is Nothing) AndAlso (objectCommand.Connection IsNot Nothing) AndAlso (objectCommand.Connection.State = ConnectionState.Open) Then
				objectCommand.Connection.Close()
			End If
		End Try

	End Sub

#End Region

#Region " Update Method "

    ''' <summary>
    ''' The Update overloads supply Nothing for criteria and/or transaction and an empty connection
    ''' string name, which means the configured default. Without criteria, the row is matched by
    ''' p_operator.OperatorId.
    ''' </summary>
    Public Shared Function Update(ByVal p_operator As p_Operator) As Integer
		Update = Update(p_operator, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction) As Integer
		Update = Update(p_operator, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(p_operator, Nothing, transaction, connectionStringName)
	End Function

    ''' <summary>
    ''' With criteria, every row matching that condition receives the same SET values, and
    ''' OperatorId is not bound.
    ''' </summary>
    Public Shared Function Update(ByVal p_operator As p_Operator, ByVal criteria As String) As Integer
		Update = Update(p_operator, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal p_operator As p_Operator, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(p_operator, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Update(ByVal p_operator As p_Operator, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Update = Update(p_operator, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method uses the supplied instance of p_Operator class to update records in the database.
	''' </summary>
	''' <param name="p_operator">An instance of p_Operator class that contains values to be updated.</param>
	''' <param name="criteria">Criteria to be used for updating records.</param>
	''' <param name="connectionStringName">Key of the connection string to be used for database connectivity.</param>
	''' <returns>This method returns the number of records updated in the database.</returns>
	''' <example>This example demonstrates the use of Update method.
	''' <code>
	''' ////Create a p_Operator class object and set the values////
	''' p_OperatorDalc.Update(p_operatorObject)
	''' </code>
	''' </example>
	Public Shared Function Update(ByVal p_operator As p_Operator, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		' Create a database instance.
		Dim database As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create command object from SQL query.

        Dim objectCommand As DbCommand
        Dim builder As New StringBuilder

        ' The SET list contains only properties that are set (non-Nothing strings, nullables with
        ' a value), so absent properties leave their columns unchanged. A comma is added before
        ' each item only when the builder already holds text. For example, with Name and Status
        ' set on SQL Server this yields "Name = @Name, Status = @Status".
        If Not (p_operator.Code Is Nothing) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("Code = {0}", database.BuildParameterName("Code"))
        End If
        If Not (p_operator.Name Is Nothing) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
        End If
        If Not (p_operator.Remarks Is Nothing) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
        End If
        If (p_operator.Status.HasValue) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("Status = {0}", database.BuildParameterName("Status"))
        End If
        If (p_operator.CreatedBy.HasValue) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If
        If (p_operator.CreatedOn.HasValue) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If
        If (p_operator.LastModifiedBy.HasValue) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If
        If (p_operator.LastModifiedOn.HasValue) Then
            If Not (String.IsNullOrEmpty(builder.ToString)) Then builder.Append(", ")
            builder.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        ' When no property is set there is nothing to update, so the method returns 0 without
        ' creating or running a command.
        If (builder.Length = 0) Then Return 0

        ' Criteria is appended verbatim as SQL text, so it must be a complete, valid condition on
        ' p_Operator columns, for example "Status = 1".
        If (String.IsNullOrEmpty(criteria)) Then
            builder.AppendFormat("  where  OperatorId = {0}", database.BuildParameterName("OperatorId"))
        Else
            builder.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted at position 0 only after the emptiness check above. That
        ' check relies on the builder holding nothing but SET items.
        builder.Insert(0, "update p_Operator set ")

        objectCommand = database.GetSqlStringCommand(builder.ToString)

        ' Parameters are added under exactly the same conditions as the SET items above. If the
        ' two blocks drift apart, a placeholder goes unbound or an unused parameter is sent.
        If Not (p_operator.Code Is Nothing) Then
            database.AddInParameter(objectCommand, database.BuildParameterName("Code"), DbType.String, p_operator.Code)
        End If
        If Not (p_operator.Name Is Nothing) Then
            database.AddInParameter(objectCommand, database.BuildParameterName("Name"), DbType.String, p_operator.Name)
        End If
        If Not (p_operator.Remarks Is Nothing) Then
            database.AddInParameter(objectCommand, database.BuildParameterName("Remarks"), DbType.String, p_operator.Remarks)
        End If
        If (p_operator.Status.HasValue) Then
            ' Int32.MinValue acts as an explicit "set to NULL" marker. A Status of Int32.MinValue
            ' therefore writes NULL, while a Status of Nothing leaves the column untouched. The
            ' same rule applies to CreatedBy and LastModifiedBy below.
            If (p_operator.Status.Value = Int32.MinValue) Then
                database.AddInParameter(objectCommand, database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(objectCommand, database.BuildParameterName("Status"), DbType.Int32, p_operator.Status)
            End If
        End If
        If (p_operator.CreatedBy.HasValue) Then
            If (p_operator.CreatedBy.Value = Int32.MinValue) Then
                database.AddInParameter(objectCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(objectCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, p_operator.CreatedBy)
            End If
        End If
        If (p_operator.CreatedOn.HasValue) Then
            ' DateTime.MinValue is the date counterpart of the marker: a CreatedOn of MinValue
            ' writes NULL. A CreatedOn of Nothing was already excluded from the SET list.
            If (p_operator.CreatedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(objectCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(objectCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_operator.CreatedOn)
            End If
        End If
        If (p_operator.LastModifiedBy.HasValue) Then
            If (p_operator.LastModifiedBy.Value = Int32.MinValue) Then
                database.AddInParameter(objectCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(objectCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_operator.LastModifiedBy)
            End If
        End If
        If (p_operator.LastModifiedOn.HasValue) Then
            If (p_operator.LastModifiedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(objectCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(objectCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_operator.LastModifiedOn)
            End If
        End If

        ' The OperatorId parameter is bound only when the WHERE clause uses its placeholder, which
        ' is when no criteria was given.
        If (String.IsNullOrEmpty(criteria)) Then
            database.AddInParameter(objectCommand, database.BuildParameterName("OperatorId"), DbType.Int32, p_operator.OperatorId)
        End If

        Try
            ' Execute.

            If (transaction Is Nothing) Then
                ' The result is the number of rows affected as reported by the database. Zero
                ' means nothing matched, or the values were unchanged if the provider counts only
                ' changed rows.
                Return database.ExecuteNonQuery(objectCommand)
            Else
                Return database.ExecuteNonQuery(objectCommand, transaction)
            End If

        Catch ex As Exception
            ' Throw original exception.
            Throw ex

        Finally
            If (transaction Is Nothing) AndAlso (objectCommand.Connection IsNot Nothing) AndAlso (objectCommand.Connection.State = ConnectionState.Open) Then
                objectCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' These overloads delete the single row whose key matches p_operator.OperatorId; the other
    ''' properties of p_operator are ignored.
    ''' </summary>
    Public Shared Function Delete(ByVal p_operator As p_Operator) As Integer
		Delete = Delete(p_operator, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction) As Integer
		Delete = Delete(p_operator, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(ByVal p_operator As p_Operator, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(p_operator, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' The criteria-only overloads pass Nothing for p_operator, so they depend on criteria being
	''' non-empty; the key path below reads OperatorId from p_operator.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Delete = Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Delete = Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method deletes records from the database based on the supplied criteria.
	''' </summary>
	''' <param name="criteria">Criteria to be used for deleting records.</param>
	''' <param name="connectionStringName">Key of the connection string to be used for database connectivity.</param>
	''' <returns>This method returns the number of records deleted from the database.</returns>
	''' <example>This example demonstrates the use of Delete method.
	''' <code>
	''' p_OperatorDalc.Delete("OperatorId = 10")
	''' </code>
	''' </example>
	Public Shared Function Delete(ByVal p_operator As p_Operator, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		' Create a database instance.
		Dim database As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create command object from SQL query.
        Dim objectCommand As DbCommand
        Dim builder As New StringBuilder()

        builder.AppendFormat("delete from p_Operator")
        ' Without criteria the statement targets one row by key. With criteria, every row matching
        ' the raw SQL condition is removed.
        If (String.IsNullOrEmpty(criteria)) Then
            builder.AppendFormat(" where OperatorId =  {0}", database.BuildParameterName("OperatorId"))
        Else
            builder.AppendFormat(" where {0}", criteria)
        End If

        objectCommand = database.GetSqlStringCommand(builder.ToString)

        ' When criteria is empty, p_operator must not be Nothing, or reading OperatorId throws
        ' before the command runs.
        If (String.IsNullOrEmpty(criteria)) Then
            database.AddInParameter(objectCommand, database.BuildParameterName("OperatorId"), DbType.Int32, p_operator.OperatorId)
        End If

        Try
            ' Execute.
            If (transaction Is Nothing) Then
                ' Returns the number of deleted rows: 0 when the key or criteria matched nothing.
                Return database.ExecuteNonQuery(objectCommand)
            Else
                Return database.ExecuteNonQuery(objectCommand, transaction)
            End If

        Catch ex As Exception
            ' Throw original exception.
            Throw ex

        Finally
            If (transaction Is Nothing) AndAlso (objectCommand.Connection IsNot Nothing) AndAlso (objectCommand.Connection.State = ConnectionState.Open) Then
                objectCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region " Retrieve Methods "

	''' <summary>
	''' Loads the rows of p_Operator, filtered by an optional raw SQL condition, and maps them into
	''' objects through BuildList. The list is fully built before the reader is closed, so callers
	''' get detached objects.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Operator)
		Dim database As Database
		Dim selectSqlString As String = "select * from p_Operator"
        Dim dataReader As DbDataReader

        ' An empty criteria leaves the SELECT unfiltered, so every row is returned. Any other
        ' value is appended after WHERE exactly as given.
        If Not (String.IsNullOrEmpty(criteria)) Then
            selectSqlString += " where " + criteria
        End If

        If (String.IsNullOrEmpty(connectionStringName)) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dataReader = Nothing

        Try
            ' ExecuteReader is given no transaction here, so the read always uses a connection of
            ' its own and cannot see uncommitted changes from a caller's transaction.
            dataReader = DirectCast(database.ExecuteReader(CommandType.Text, selectSqlString), DbDataReader)
            Return p_OperatorDalc.BuildList(dataReader)

        Catch ex As Exception
            ' Throw original exception.
            Throw ex

        Finally
            ' The reader is closed whether BuildList succeeds or throws, so its connection is
            ' released.
            If (dataReader IsNot Nothing) AndAlso Not (dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

	''' <summary>
	''' Both shorter overloads pass empty strings, so they read from the default connection; the
	''' parameterless one returns every row.
	''' </summary>
	Public Shared Function Retrieve() As List(Of p_Operator)
		Retrieve = Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Operator)
		Retrieve = Retrieve(criteria, String.Empty)
	End Function

    Public Shared Function RetrieveByKey(ByVal operatorid As Integer, ByVal connectionStringName As String) As p_Operator
        ' The integer key is formatted into the criteria text; for example, 10 gives "OperatorId =
        ' 10". Only the first row is returned, since at most one row is expected per key.
        Dim p_operatorList As List(Of p_Operator) = Retrieve(String.Format("OperatorId = {0}", operatorid), connectionStringName)
        ' A key with no row yields Nothing rather than an exception, so callers must test the
        ' result.
        If (p_operatorList.Count = 0) Then
            Return Nothing
        Else
            Return p_operatorList(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(ByVal operatorid As Integer) As p_Operator
        RetrieveByKey = RetrieveByKey(operatorid, String.Empty)
    End Function
#End Region

#Region " BuildList Method "

	''' <summary>
	''' This method reads the supplied data reader object and assigns values to the corresponding properties of the p_Operator class.
	''' </summary>
	''' <param name="dataReader">An object of DbDataReader class.</param>
	''' <returns>This method returns a list of p_Operator class with the values assigned as per the values in the supplied DbDataReader class object.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Operator)

        Dim p_operatorList As New List(Of p_Operator)
        Dim p_operatorInstance As p_Operator

        ' Reads rows one at a time, creating one p_Operator per row. Columns are looked up by
        ' name, so the SELECT must return all nine columns, and a missing column throws.
        While (dataReader.Read())
            p_operatorInstance = New p_Operator()
            ' DirectCast requires the database value to already be exactly Int32, String or
            ' DateTime. A column of another type, such as a bigint key, throws
            ' InvalidCastException. NULL columns are skipped, leaving each property at its
            ' default.
            If Not (IsDBNull(dataReader("OperatorId"))) Then p_operatorInstance.OperatorId = DirectCast(dataReader("OperatorId"), Int32)
            If Not (IsDBNull(dataReader("Code"))) Then p_operatorInstance.Code = DirectCast(dataReader("Code"), String)
            If Not (IsDBNull(dataReader("Name"))) Then p_operatorInstance.Name = DirectCast(dataReader("Name"), String)
            If Not (IsDBNull(dataReader("Remarks"))) Then p_operatorInstance.Remarks = DirectCast(dataReader("Remarks"), String)
            If Not (IsDBNull(dataReader("Status"))) Then p_operatorInstance.Status = DirectCast(dataReader("Status"), Int32)
            If Not (IsDBNull(dataReader("CreatedBy"))) Then p_operatorInstance.CreatedBy = DirectCast(dataReader("CreatedBy"), Int32)
            If Not (IsDBNull(dataReader("CreatedOn"))) Then p_operatorInstance.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            If Not (IsDBNull(dataReader("LastModifiedBy"))) Then p_operatorInstance.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Int32)
            If Not (IsDBNull(dataReader("LastModifiedOn"))) Then p_operatorInstance.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            p_operatorList.Add(p_operatorInstance)
        End While

        Return p_operatorList

    End Function

#End Region

#Region " To Business Entity "

	''' <summary>
	''' This method uses the values in the supplied DataTable (should have rows) and assigns them to a List of p_Operator class.
	''' </summary>
	''' <param name="dt">A DataTable object.</param>
	''' <returns>This method returns a List of p_Operator class with the values assigned as per the values in the supplied DataTable.</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_Operator)
        ' An empty table yields Nothing rather than an empty list, so callers must handle both
        ' Nothing and a non-empty list.
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim p_operatorList As List(Of p_Operator)
        Dim p_operatorObject As p_Operator
        Dim rowIndex As Integer
        Dim dr As DataRow
        Dim columnIndex As Integer
        Dim propertiesInfo() As Reflection.PropertyInfo
        p_operatorList = New List(Of p_Operator)
        p_operatorObject = New p_Operator
        ' The property list is read once from a p_Operator instance and reused for every row. The
        ' object created here is discarded when the loop replaces it.
        propertiesInfo = p_operatorObject.GetType.GetProperties()

        For rowIndex = 0 To dt.Rows.Count - 1
            dr = dt.Rows(rowIndex)
            p_operatorObject = New p_Operator
            For columnIndex = 0 To propertiesInfo.Length - 1
                Dim propertyInfo As Reflection.PropertyInfo = propertiesInfo(columnIndex)
                ' Each public property of p_Operator must have a column of the same name in dt, or
                ' the row lookup throws. The column values must also be assignable to the property
                ' types for SetValue to succeed.
                If (dr(propertyInfo.Name) Is DBNull.Value) Then
                    propertyInfo.SetValue(p_operatorObject, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(p_operatorObject, dr(propertyInfo.Name), Nothing)
                End If
            Next
            p_operatorList.Add(p_operatorObject)
        Next

        p_operatorObject = Nothing
        propertiesInfo = Nothing
        Return p_operatorList

    End Function

#End Region

#Region " To Data Table "

	''' <summary>
	''' This method uses the values in the supplied list of p_Operator class and assigns them to a DataTable class object.
	''' </summary>
	''' <param name="p_operatorList">Instance of List of p_Operator class.</param>
	''' <returns>This method returns a DataTable class object with values assigned as per the values in the supplied list of p_Operator class.</returns>
    Public Shared Function ToDataTable(ByVal p_operatorList As List(Of p_Operator)) As DataTable
        ' An empty list yields Nothing rather than an empty table. A list that is Nothing throws
        ' at the Count check.
        If (p_operatorList.Count = 0) Then
            Return Nothing
        End If

        Dim rowIndex As Integer
        Dim dataRowObject As DataRow
        Dim dataTableObject As DataTable
        Dim columnIndex As Integer
        Dim p_operatorObject As p_Operator
        Dim propertiesInfo() As Reflection.PropertyInfo
        p_operatorObject = p_operatorList(0)
        ' Columns are taken from the runtime type of the first element, and that same property
        ' list is then used to read every element of the list.
        propertiesInfo = p_operatorObject.GetType.GetProperties()
        dataTableObject = New DataTable()
        For columnIndex = 0 To propertiesInfo.Length - 1
            Dim propertyInfo As Reflection.PropertyInfo = propertiesInfo(columnIndex)
            If (propertyInfo.PropertyType.IsGenericType) Then
                ' Nullable property types are unwrapped by parsing the type name. For Nullable(Of
                ' Int32), ToString gives "System.Nullable`1[System.Int32]". The substring from "["
                ' gives "[System.Int32]", and removing the brackets leaves "System.Int32", which
                ' Type.GetType resolves without throwing and ignoring case, so the column holds
                ' plain Int32 values and allows DBNull.
                dataTableObject.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTableObject.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
        Next
        For rowIndex = 0 To p_operatorList.Count - 1
            p_operatorObject = p_operatorList(rowIndex)
            dataRowObject = dataTableObject.NewRow
            For columnIndex = 0 To propertiesInfo.Length - 1
                Dim propertyInfo As Reflection.PropertyInfo = propertiesInfo(columnIndex)
                ' Properties that are Nothing, including nullables without a value, are stored as
                ' DBNull, because a DataRow cannot hold Nothing for typed columns.
                If (propertyInfo.GetValue(p_operatorObject, Nothing) Is Nothing) Then
                    dataRowObject(propertyInfo.Name) = DBNull.Value
                Else
                    dataRowObject(propertyInfo.Name) = propertyInfo.GetValue(p_operatorObject, Nothing)
                End If
            Next
            ' Each row is filled completely before it is added, so the table's column constraints
            ' are checked against the final values.
            dataTableObject.Rows.Add(dataRowObject)
        Next

        dataRowObject = Nothing
        propertiesInfo = Nothing
        Return dataTableObject

    End Function

#End Region

End Class

#End Region

End Namespace
