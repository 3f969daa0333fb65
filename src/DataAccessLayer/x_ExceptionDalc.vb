#Region "Namespaces."
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <Summary>
	''' This class handles CRUD operations on x_Exception table.
	''' </Summary>
	Public Class x_ExceptionDalc
	
        
        '/// <summary>
        '/// Insert x_Exception details in to x_Exception table in the database.
        '/// </summary>
        Public Shared Sub Insert(ByVal x_exception As x_Exception)
            ' Maps x_Exception objects to and from the x_Exception table through the Enterprise
            ' Library Database class, building parameterised SQL text at run time. Every public
            ' Insert, Update and Delete overload forwards to one four-argument worker. That worker
            ' picks a database by connection string name, using ConfigManager.ConnectionStringName
            ' when the name is null or empty, then builds the command and runs it either alone or
            ' inside the caller's transaction. It closes the command's connection only when no
            ' transaction was given. Retrieve and RetrieveByKey append caller-supplied criteria as
            ' a raw where clause and pass the reader to BuildList, which fills one object per row
            ' by column name. ToListOfObjects and ToDataTable convert between lists and DataTables
            ' by reflecting over the x_Exception properties and matching column names to property
            ' names.
            Insert(x_exception, Nothing, String.Empty, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByVal connectionStringName As String)
            ' Passing Nothing to the ByRef ExceptionId makes the worker write the new identity
            ' into a temporary that is then discarded, so this caller never sees the generated
            ' key.
            Insert(x_exception, Nothing, connectionStringName, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByRef ExceptionId As Integer)
            ' The caller's ExceptionId variable is passed on ByRef, so the identity read back by
            ' the worker lands in it; String.Empty selects the default connection string.
            Insert(x_exception, Nothing, String.Empty, ExceptionId)
        End Sub

        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByVal connectionStringName As String, ByRef ExceptionId As Integer)
            Insert(x_exception, Nothing, connectionStringName, ExceptionId)
        End Sub

        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction, ByRef ExceptionId As Integer)
            ' The Database object is still created from the default name and is used to build
            ' parameter names, while the command itself runs on the connection of the given
            ' transaction.
            Insert(x_exception, transaction, String.Empty, ExceptionId)
        End Sub

        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Both the transaction and a named connection are used, but the generated identity is
            ' discarded as in the other overloads that pass Nothing.
            Insert(x_exception, transaction, connectionStringName, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction)
            Insert(x_exception, transaction, String.Empty, Nothing)
        End Sub

        '/// <summary>
        '/// Insert x_Exception details in to x_Exception table in the database.
        '/// </summary>
        Public Shared Sub Insert(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ExceptionId As Integer)
            '/// Create an instance of Database class.
            Dim currentDatabase As Database
            ' A null or empty name means the default name from ConfigManager; any other name must
            ' exist in the application's configuration for DatabaseFactory to resolve it.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '/// Create a DbCommand for a SQL query.
            Dim sqlBuilder As StringBuilder = New StringBuilder()
            ' The column list and the values list are written in the same fixed order. A new
            ' column needs an entry here, a matching BuildParameterName entry below and an
            ' AddInParameter call with the same name. ExceptionId is left out and is read back
            ' through scope_identity.
            sqlBuilder.Append("insert into x_Exception(")
            sqlBuilder.Append("[ExceptionDate], [TransactionNumber], [ExceptionDetails], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlBuilder.Append(") values( ")
            ' For a SQL Server database, BuildParameterName adds an @ prefix, so the values list
            ' reads @ExceptionDate, @TransactionNumber and so on up to @LastModifiedOn.
            sqlBuilder.Append(String.Format("{0}", currentDatabase.BuildParameterName("ExceptionDate")))
            sqlBuilder.Append(String.Format(", {0}", currentDatabase.BuildParameterName("TransactionNumber")))
            sqlBuilder.Append(String.Format(", {0}", currentDatabase.BuildParameterName("ExceptionDetails")))
            sqlBuilder.Append(String.Format(", {0}", currentDatabase.BuildParameterName("CreatedBy")))
            sqlBuilder.Append(String.Format(", {0}", currentDatabase.BuildParameterName("CreatedOn")))
            sqlBuilder.Append(String.Format(", {0}", currentDatabase.BuildParameterName("LastModifiedBy")))
            sqlBuilder.Append(String.Format(", {0}", currentDatabase.BuildParameterName("LastModifiedOn")))
            sqlBuilder.Append(")")
            ' This runs in the same batch as the insert, so ExecuteScalar returns the identity
            ' generated by this insert. scope_identity is limited to the current scope, so
            ' identities created elsewhere do not appear here.
            sqlBuilder.Append(" select scope_identity()")

            Dim dbCommand As DbCommand = currentDatabase.GetSqlStringCommand(sqlBuilder.ToString())

            '/// Create Parameters for the Insert command and Add the parameters.
            Dim dbParam_ExceptionDate As Object
            ' Both a missing date and DateTime.MinValue are stored as NULL, so MinValue works as a
            ' no-date marker; CreatedOn and LastModifiedOn follow the same rule.
            If (x_exception.ExceptionDate.HasValue AndAlso x_exception.ExceptionDate.Value <> DateTime.MinValue) Then
                dbParam_ExceptionDate = x_exception.ExceptionDate
            Else
                dbParam_ExceptionDate = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionDate"), DbType.DateTime, dbParam_ExceptionDate)
            Dim dbParam_TransactionNumber As Object
            ' Integer columns only test HasValue here, so Int32.MinValue is inserted as an
            ' ordinary number, whereas Update turns it into NULL.
            If (x_exception.TransactionNumber.HasValue) Then
                dbParam_TransactionNumber = x_exception.TransactionNumber
            Else
                dbParam_TransactionNumber = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("TransactionNumber"), DbType.Int32, dbParam_TransactionNumber)
            Dim dbParam_ExceptionDetails As Object
            ' An empty string is not Nothing, so it is stored as an empty string rather than as
            ' NULL.
            If (Not (x_exception.ExceptionDetails) Is Nothing) Then
                dbParam_ExceptionDetails = x_exception.ExceptionDetails
            Else
                dbParam_ExceptionDetails = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionDetails"), DbType.[String], dbParam_ExceptionDetails)
            Dim dbParam_CreatedBy As Object
            If (x_exception.CreatedBy.HasValue) Then
                dbParam_CreatedBy = x_exception.CreatedBy
            Else
                dbParam_CreatedBy = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("CreatedBy"), DbType.Int32, dbParam_CreatedBy)
            Dim dbParam_CreatedOn As Object
            If (x_exception.CreatedOn.HasValue AndAlso x_exception.CreatedOn.Value <> DateTime.MinValue) Then
                dbParam_CreatedOn = x_exception.CreatedOn
            Else
                dbParam_CreatedOn = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam_CreatedOn)
            Dim dbParam_LastModifiedBy As Object
            If (x_exception.LastModifiedBy.HasValue) Then
                dbParam_LastModifiedBy = x_exception.LastModifiedBy
            Else
                dbParam_LastModifiedBy = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParam_LastModifiedBy)
            Dim dbParam_LastModifiedOn As Object
            If (x_exception.LastModifiedOn.HasValue AndAlso x_exception.LastModifiedOn.Value <> DateTime.MinValue) Then
                dbParam_LastModifiedOn = x_exception.LastModifiedOn
            Else
                dbParam_LastModifiedOn = System.DBNull.Value
            End If
            currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam_LastModifiedOn)

            '/// Execute the DbCommand.
            Try
                '/// Open connection.
                If (transaction Is Nothing) Then
                    ' ExecuteScalar returns the first column of the first row, which is the
                    ' scope_identity value; SQL Server returns it as a decimal, and CInt converts
                    ' it to Integer.
                    ExceptionId = CInt(currentDatabase.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction, the command runs on the transaction's connection, and
                    ' commit or rollback is left to the caller.
                    ExceptionId = CInt(currentDatabase.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                '/// Throw an Exception.
                Throw ex
            Finally
                ' The connection is closed only for standalone calls, because a transaction's
                ' connection belongs to the caller and must stay open until it commits or rolls
                ' back.
                If (transaction Is Nothing) Then
                    '/// Close connection.
                    If (((dbCommand.Connection) Is Nothing) = False) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If

                End If
            End Try
        End Sub

        ''' <summary>
        ''' Without criteria, the model's ExceptionId selects the row, and only properties that hold
        ''' values are written.
        ''' </summary>
        Public Shared Function Update(ByVal x_exception As x_Exception) As Integer
            Return Update(x_exception, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction) As Integer
            Return Update(x_exception, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_exception, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria replaces the ExceptionId match entirely and is inserted as raw SQL, so it can
        ''' update many rows; the return value is then the count of every row it matched.
        ''' </summary>
        Public Shared Function Update(ByVal x_exception As x_Exception, ByVal criteria As String) As Integer
            Return Update(x_exception, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_exception As x_Exception, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_exception, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_exception As x_Exception, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_exception, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update x_Exception details in to x_Exception table in the database.
        ''' </summary>
        Public Shared Function Update(ByVal x_exception As x_Exception, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            '/// Create an instance of Database class.
            Dim currentDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '/// Create a DbCommand for a SQL query.
            Dim sqlBuilder As StringBuilder = New StringBuilder()
            ' Each property with a value adds one "Column = parameter" pair, and a comma is
            ' written only when the builder already holds text. For example, with only
            ' ExceptionDetails and LastModifiedOn set, the list becomes "ExceptionDetails =
            ' @ExceptionDetails, LastModifiedOn = @LastModifiedOn". Properties left as Nothing
            ' keep their current database values.
            If (x_exception.ExceptionDate.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("ExceptionDate = {0}", currentDatabase.BuildParameterName("ExceptionDate")))
            End If
            If (x_exception.TransactionNumber.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("TransactionNumber = {0}", currentDatabase.BuildParameterName("TransactionNumber")))
            End If
            If (Not (x_exception.ExceptionDetails) Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("ExceptionDetails = {0}", currentDatabase.BuildParameterName("ExceptionDetails")))
            End If
            If (x_exception.CreatedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("CreatedBy = {0}", currentDatabase.BuildParameterName("CreatedBy")))
            End If
            If (x_exception.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("CreatedOn = {0}", currentDatabase.BuildParameterName("CreatedOn")))
            End If
            If (x_exception.LastModifiedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("LastModifiedBy = {0}", currentDatabase.BuildParameterName("LastModifiedBy")))
            End If
            If (x_exception.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlBuilder.ToString())) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.Append(String.Format("LastModifiedOn = {0}", currentDatabase.BuildParameterName("LastModifiedOn")))
            End If
            ' When nothing is to be set, the method returns 0 before any command is created or
            ' executed, since an update with an empty set list would not be valid SQL.
            If (sqlBuilder.Length = 0) Then
                Return 0
            End If
            ' Without criteria, the row is chosen by the model's ExceptionId; its parameter is
            ' added further down under the same IsNullOrEmpty test.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlBuilder.Append(String.Format("  where  ExceptionId = {0}", currentDatabase.BuildParameterName("ExceptionId")))
            Else
                sqlBuilder.Append(String.Format(" where {0}", criteria))
            End If
            ' The update prefix is inserted last because the set list had to be built first to
            ' learn whether it was empty. The finished text then reads, for example, "update
            ' x_Exception set ExceptionDetails = @ExceptionDetails  where  ExceptionId =
            ' @ExceptionId".
            sqlBuilder.Insert(0, "update x_Exception set ")

            '/// Create a DbCommand.
            Dim dbCommand As DbCommand = currentDatabase.GetSqlStringCommand(sqlBuilder.ToString())

            '/// Create Parameters for the Update command and Add the parameters.
            If (x_exception.ExceptionDate.HasValue) Then
                ' Parameters are added under the same HasValue tests as the set list, so each
                ' placeholder gets exactly one parameter. A present value equal to
                ' DateTime.MinValue writes NULL, which lets a caller clear a column; Nothing
                ' cannot do this because it leaves the column out.
                If (x_exception.ExceptionDate.Value = DateTime.MinValue) Then
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionDate"), DbType.DateTime, DBNull.Value)
                Else
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionDate"), DbType.DateTime, x_exception.ExceptionDate)
                End If
            End If
            If (x_exception.TransactionNumber.HasValue) Then
                ' Int32.MinValue is the integer form of that marker and writes NULL to
                ' TransactionNumber; CreatedBy and LastModifiedBy use the same rule.
                If (x_exception.TransactionNumber.Value = Int32.MinValue) Then
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("TransactionNumber"), DbType.Int32, DBNull.Value)
                Else
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("TransactionNumber"), DbType.Int32, x_exception.TransactionNumber)
                End If
            End If
            ' Strings have no marker value, so Update cannot set ExceptionDetails to NULL, and an
            ' empty string is written as it is.
            If (Not (x_exception.ExceptionDetails) Is Nothing) Then
                currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionDetails"), DbType.[String], x_exception.ExceptionDetails)
            End If
            If (x_exception.CreatedBy.HasValue) Then
                If (x_exception.CreatedBy.Value = Int32.MinValue) Then
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("CreatedBy"), DbType.Int32, x_exception.CreatedBy)
                End If
            End If
            If (x_exception.CreatedOn.HasValue) Then
                If (x_exception.CreatedOn.Value = DateTime.MinValue) Then
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, x_exception.CreatedOn)
                End If
            End If
            If (x_exception.LastModifiedBy.HasValue) Then
                If (x_exception.LastModifiedBy.Value = Int32.MinValue) Then
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, x_exception.LastModifiedBy)
                End If
            End If
            If (x_exception.LastModifiedOn.HasValue) Then
                If (x_exception.LastModifiedOn.Value = DateTime.MinValue) Then
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_exception.LastModifiedOn)
                End If
            End If
            If (String.IsNullOrEmpty(criteria)) Then
                ' This is added only when the where clause uses the ExceptionId placeholder, which
                ' is the same test as above; with custom criteria there would be no placeholder
                ' for it.
                currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionId"), DbType.Int32, x_exception.ExceptionId)
            End If

            '/// Execute the DbCommand.
            Try
                '/// Open connection.
                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery returns the number of affected rows, which is passed back; 0
                    ' means no row matched the key or the criteria.
                    Return currentDatabase.ExecuteNonQuery(dbCommand)
                Else
                    Return currentDatabase.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                '/// Throw an Exception.
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    '/// Close connection.
                    If (((dbCommand.Connection) Is Nothing) = False) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' These overloads pass the model and no criteria, so x_exception must not be Nothing,
        ''' because its ExceptionId is read when the key parameter is added.
        ''' </summary>
        Public Shared Function Delete(ByVal x_exception As x_Exception) As Integer
            Return Delete(x_exception, Nothing, Nothing, String.Empty)
        End Function


        Public Shared Function Delete(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_exception, Nothing, transaction, String.Empty)
        End Function


        Public Shared Function Delete(ByVal x_exception As x_Exception, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_exception, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' Criteria-only overloads pass Nothing for the model, which works because the key
        ''' parameter is read only when criteria is empty; the criteria text is used unchanged as
        ''' the where condition.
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


        '/// <summary>
        '/// Delete x_Exception details in x_Exception table in the database.
        '/// </summary>
        Public Shared Function Delete(ByVal x_exception As x_Exception, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            '/// Create an instance of Database class.
            Dim currentDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '/// Create a DbCommand for a SQL query.
            Dim sqlBuilder As StringBuilder = New StringBuilder()
            ' AppendFormat with no placeholders just appends the text; one of the two where
            ' clauses below is always added after it.
            sqlBuilder.AppendFormat("delete from x_Exception")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlBuilder.AppendFormat(" where ExceptionId =  {0}", currentDatabase.BuildParameterName("ExceptionId"))
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If
            Dim dbCommand As DbCommand = currentDatabase.GetSqlStringCommand(sqlBuilder.ToString())

            '/// Create Parameters for the Delete command and Add the parameters.
            If (String.IsNullOrEmpty(criteria)) Then
                ' With empty criteria this reads x_exception.ExceptionId, so calling the worker
                ' with both a Nothing model and empty criteria fails here.
                currentDatabase.AddInParameter(dbCommand, currentDatabase.BuildParameterName("ExceptionId"), DbType.Int32, x_exception.ExceptionId)
            End If

            '/// Execute the DbCommand.
            Try
                '/// Open connection.
                If (transaction Is Nothing) Then
                    ' The returned count is the number of deleted rows; 0 means nothing matched.
                    Return currentDatabase.ExecuteNonQuery(dbCommand)
                Else
                    Return currentDatabase.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                '/// Throw an Exception.
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    '/// Close connection.
                    If ((dbCommand.Connection Is Nothing) = False) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' The criteria text becomes the where clause unchanged, so "ExceptionId = 5" gives "select
        ''' * from x_Exception where ExceptionId = 5"; null or empty criteria returns every row.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_Exception)
            '/// Create a SQL query.
            Dim sqlCommand As String = ("select * from x_Exception")

            '/// Append a WHERE clause to SQL query.
            If ((String.IsNullOrEmpty(criteria)) = False) Then
                sqlCommand = (sqlCommand + (" where " + criteria))
            End If

            '/// Create an instance of Database class.
            Dim currentDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '/// Execute the SQL query against a database.
            Dim dataReader As DbDataReader = Nothing
            ' The Return inside Try runs BuildList to completion before Finally closes the reader,
            ' so the whole list is read while the reader is still open.
            Try
                '/// Get a data reader ohject.
                dataReader = CType(currentDatabase.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

                '/// Bind data to x_Exception
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                '/// Close data reader.
                If ((dataReader Is Nothing) = False) Then
                    ' The IsClosed check avoids closing a reader that is already closed.
                    If ((dataReader.IsClosed) = False) Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of x_Exception)
            ' Empty criteria and an empty name load every row from the default database.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_Exception)
            Return Retrieve(criteria, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(ByVal exceptionid As Integer, ByVal connectionStringName As String) As x_Exception
            ' The key is formatted into the criteria text, so 42 gives "ExceptionId = 42"; because
            ' it is an Integer, only digits and a minus sign can appear.
            Dim x_exceptionList As List(Of x_Exception) = Retrieve(String.Format("ExceptionId = {0}", exceptionid), connectionStringName)
            ' No matching row yields Nothing rather than an exception, so callers must test the
            ' result; if several rows match, only the first in reader order is returned.
            If x_exceptionList.Count = 0 Then
                Return Nothing
            End If
            Return x_exceptionList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal exceptionid As Integer) As x_Exception
            Return RetrieveByKey(exceptionid, String.Empty)
        End Function


        '/// <summary>
        '/// Bind data to x_Exception
        '/// </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_Exception)
            Dim x_exceptionList As List(Of x_Exception) = New List(Of x_Exception)()
            ' Each Read moves to the next row and returns False after the last one, so an empty
            ' result gives an empty list, never Nothing.
            While (dataReader.Read() = True)
                Dim x_exception As x_Exception = New x_Exception()
                ' Columns are read by name, so the query must return all eight named columns. A
                ' NULL column leaves the new object's property at its default value.
                If (Information.IsDBNull(dataReader("ExceptionId")) = False) Then
                    x_exception.ExceptionId = Convert.ToInt32(dataReader("ExceptionId"))
                End If
                If (Information.IsDBNull(dataReader("ExceptionDate")) = False) Then
                    x_exception.ExceptionDate = Convert.ToDateTime(dataReader("ExceptionDate"))
                End If
                If (Information.IsDBNull(dataReader("TransactionNumber")) = False) Then
                    x_exception.TransactionNumber = Convert.ToInt32(dataReader("TransactionNumber"))
                End If
                If (Information.IsDBNull(dataReader("ExceptionDetails")) = False) Then
                    x_exception.ExceptionDetails = Convert.ToString(dataReader("ExceptionDetails"))
                End If
                If (Information.IsDBNull(dataReader("CreatedBy")) = False) Then
                    x_exception.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
                End If
                If (Information.IsDBNull(dataReader("CreatedOn")) = False) Then
                    x_exception.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
                End If
                If (Information.IsDBNull(dataReader("LastModifiedBy")) = False) Then
                    x_exception.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
                End If
                If (Information.IsDBNull(dataReader("LastModifiedOn")) = False) Then
                    x_exception.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
                End If
                x_exceptionList.Add(x_exception)
            End While
            Return x_exceptionList
        End Function

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_Exception)
            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing; a null table throws when Rows is read.
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim x_exceptionList As List(Of x_Exception) = New List(Of x_Exception)()
            Dim x_exception As x_Exception = New x_Exception()
            ' The first instance only supplies the type for GetProperties, and the property array
            ' is reused for every row.
            Dim propertyInfos As Reflection.PropertyInfo() = x_exception.GetType().GetProperties
            For Each dr As DataRow In dt.Rows
                x_exception = New x_Exception()

                For Each pi As Reflection.PropertyInfo In propertyInfos
                    ' Every public property of x_Exception needs a column with the same name in
                    ' dt, or the row indexer throws; extra columns are ignored. Non-null cell
                    ' values are assigned as they are, so each column's data type must be
                    ' assignable to its property's type.
                    If (dr(pi.Name) Is DBNull.Value) Then
                        ' DBNull becomes Nothing, which leaves a Nullable property with no value.
                        pi.SetValue(x_exception, Nothing, Nothing)
                    Else
                        pi.SetValue(x_exception, dr(pi.Name), Nothing)
                    End If
                Next
                x_exceptionList.Add(x_exception)


            Next
            ' Clearing these locals does not affect the list being returned.
            x_exception = Nothing
            propertyInfos = Nothing

            Return x_exceptionList
        End Function

        Public Shared Function ToDataTable(ByVal x_exceptionList As List(Of x_Exception)) As DataTable
            ' An empty list returns Nothing and a null list throws on Count; the first element's
            ' runtime type decides the columns used for every row.
            If (x_exceptionList.Count = 0) Then
                Return Nothing
            End If
            Dim propertyInfos As Reflection.PropertyInfo() = x_exceptionList(0).GetType.GetProperties
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While (i < propertyInfos.Length)
                Dim pi As Reflection.PropertyInfo = propertyInfos(i)
                ' DataColumn does not accept Nullable types, so the type argument is taken from
                ' the type's name. For example, "System.Nullable`1[System.DateTime]" is cut from
                ' "[" to give "[System.DateTime]", and the brackets are removed. Type.GetType then
                ' resolves "System.DateTime" case-insensitively without throwing.
                If (pi.PropertyType.IsGenericType = True) Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types such as String are used directly as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If

                i += 1
            End While
            Dim x_exception As x_Exception = Nothing
            i = 0
            While (i < x_exceptionList.Count)
                x_exception = x_exceptionList(i)
                Dim dr As DataRow = dt.NewRow()
                Dim j As Integer = 0
                While (j < propertyInfos.Length)
                    Dim pi As Reflection.PropertyInfo = propertyInfos(j)
                    ' Nothing, including a Nullable with no value, becomes DBNull, because a
                    ' DataRow cell rejects Nothing.
                    If (pi.GetValue(x_exception, Nothing) Is Nothing) Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        ' GetValue boxes a Nullable that has a value as its underlying value,
                        ' which matches the column type chosen above.
                        dr(pi.Name) = pi.GetValue(x_exception, Nothing)
                    End If

                    j += 1
                End While
                ' NewRow only creates a row with the table's schema; Add attaches it so that it
                ' appears in Rows.
                dt.Rows.Add(dr)

                i += 1
            End While
            propertyInfos = Nothing

            Return dt
        End Function

    End Class
End Namespace
