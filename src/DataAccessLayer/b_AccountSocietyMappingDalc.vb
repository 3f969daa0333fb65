Namespace DataAccessLayer
''' <summary>
''' Holds only shared methods for the b_AccountSocietyMapping table. Each insert, update and delete
''' overload forwards to one full overload. That overload resolves a Database from a connection
''' string name, builds SQL text with provider-specific parameter names, and runs it either on its
''' own connection or inside the caller's DbTransaction. The retrieve paths turn reader rows into
''' model objects through BuildList, and two reflection helpers convert between model lists and
''' DataTables.
''' </summary>
Public Class b_AccountSocietyMappingDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping)

        ' An empty connection string name and no transaction select the default database. Passing
        ' Nothing for the ByRef key means the generated identity value is discarded.
        Insert(b_accountsocietymapping, Nothing, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal connectionStringName As String)

        ' The named connection string is used as given, and the generated key is discarded.
        Insert(b_accountsocietymapping, Nothing, connectionStringName, Nothing)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByRef AccountSocietyMappingId As Integer)

        ' The ByRef key is forwarded so the caller's variable receives the identity value that the
        ' full overload reads back after the insert.
        Insert(b_accountsocietymapping, Nothing, String.Empty, AccountSocietyMappingId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal connectionStringName As String, ByRef AccountSocietyMappingId As Integer)

        ' Combines a named database with returning the new identity value through the ByRef key.
        Insert(b_accountsocietymapping, Nothing, connectionStringName, AccountSocietyMappingId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction, ByRef AccountSocietyMappingId As Integer)

        ' Runs inside the caller's transaction on the default database and still hands back the
        ' new key.
        Insert(b_accountsocietymapping, transaction, String.Empty, AccountSocietyMappingId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

        ' Inside a transaction on a named database, with the generated key dropped.
        Insert(b_accountsocietymapping, transaction, connectionStringName, Nothing)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction)

        ' Inside a transaction on the default database, with the generated key dropped.
        Insert(b_accountsocietymapping, transaction, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef AccountSocietyMappingId As Integer)

        ' Every full overload resolves the database the same way. A Nothing or empty name falls
        ' back to the configuration manager's default connection string name, and any other name
        ' must exist in configuration.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand

        Dim sqlCommand As New System.Text.StringBuilder

        ' Lists the six non-key columns only, because the key column is generated by the database
        ' and comes back through the trailing select.
        sqlCommand.Append("insert into b_AccountSocietyMapping(")
        sqlCommand.Append("[AccountId], [RegistrationNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's prefix, for example "@AccountId" on SQL Server.
        ' The same built names must be used again when the parameter values are added below, or
        ' the placeholders stay unbound.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("RegistrationNo"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' The trailing scope_identity turns the batch into a query that returns the identity
        ' created by this insert as a single value, which ExecuteScalar reads. It relies on SQL
        ' Server syntax.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

        Dim o As Object

        ' A nullable property with no value is sent as DBNull, so the column receives NULL. For
        ' example, AccountId = Nothing inserts NULL and AccountId = 5 inserts 5.
        If b_accountsocietymapping.AccountId.HasValue Then
            o = b_accountsocietymapping.AccountId
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, o)

        ' Only Nothing maps to NULL here. An empty string is written as an empty string.
        If Not b_accountsocietymapping.RegistrationNo Is Nothing Then
            o = b_accountsocietymapping.RegistrationNo
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.String, o)

        If b_accountsocietymapping.CreatedBy.HasValue Then
            o = b_accountsocietymapping.CreatedBy
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

        ' DateTime.MinValue is treated like no value. A CreatedOn left at that minimum date
        ' inserts NULL rather than the date itself.
        If b_accountsocietymapping.CreatedOn.HasValue AndAlso b_accountsocietymapping.CreatedOn.Value <> DateTime.MinValue Then
            o = b_accountsocietymapping.CreatedOn
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

        If b_accountsocietymapping.LastModifiedBy.HasValue Then
            o = b_accountsocietymapping.LastModifiedBy
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

        ' Same rule as CreatedOn: both an unset value and DateTime.MinValue become NULL.
        If b_accountsocietymapping.LastModifiedOn.HasValue AndAlso b_accountsocietymapping.LastModifiedOn.Value <> DateTime.MinValue Then
            o = b_accountsocietymapping.LastModifiedOn
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
        ' Without a transaction, Enterprise Library supplies the connection for this one call.
        ' With a transaction, the command runs on that transaction's connection and takes part in
        ' its commit or rollback.
        Try
            If transaction Is Nothing Then
                ' scope_identity returns a numeric value, which CType converts to Integer before
                ' it is stored in the ByRef key.
                AccountSocietyMappingId = CType(db.ExecuteScalar(dbCommand), Integer)
            Else
                AccountSocietyMappingId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. With a caller's transaction
            ' the connection stays open so later commands in the same transaction can still run.
            ' The Nothing check covers a command that never had a connection attached.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping) As Integer

        ' Without criteria, the row to update is found by the entity's AccountSocietyMappingId.
        Return Update(b_accountsocietymapping, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        ' Key-based update inside the caller's transaction on the default database.
        Return Update(b_accountsocietymapping, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(b_accountsocietymapping, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal criteria As String) As Integer

        ' The criteria text replaces the key lookup, so every row it matches gets the same values.
        Return Update(b_accountsocietymapping, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(b_accountsocietymapping, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        ' Criteria-based update inside the caller's transaction.
        Return Update(b_accountsocietymapping, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        ' Resolves the database the same default-or-named way as Insert.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand

        Dim sqlCommand As New System.Text.StringBuilder

        ' The SET list includes only properties that have a value, so Nothing leaves a column
        ' unchanged. A comma goes before each clause except the first, which is detected by the
        ' builder still being empty. For example, with only AccountId = 7 and RegistrationNo =
        ' "R1", the list becomes "AccountId = @AccountId, RegistrationNo = @RegistrationNo".
        If b_accountsocietymapping.AccountId.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))

        End If

        If Not b_accountsocietymapping.RegistrationNo Is Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("RegistrationNo = {0}", db.BuildParameterName("RegistrationNo"))

        End If

        If b_accountsocietymapping.CreatedBy.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        ' Unlike Insert, a CreatedOn of DateTime.MinValue still enters the SET list. The parameter
        ' step below turns that value into NULL.
        If b_accountsocietymapping.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If b_accountsocietymapping.LastModifiedBy.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If b_accountsocietymapping.LastModifiedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        ' When no property has a value there is nothing to set. The method returns 0 rows affected
        ' without opening a connection.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With empty criteria, the WHERE clause matches the entity's key through a parameter.
        ' Otherwise the criteria text is appended as the WHERE clause exactly as given.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AccountSocietyMappingId = {0}", db.BuildParameterName("AccountSocietyMappingId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' prepend the update command to the sql text
        sqlCommand.Insert(0, "update b_AccountSocietyMapping set ")

        ' The command text is fixed only after the "update ... set " prefix has been inserted at
        ' position 0. The empty-builder checks above needed the builder to hold nothing but
        ' assignments.
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

        ' Parameters are added under the same conditions as their SET clauses, so each placeholder
        ' gets exactly one value. Integer.MinValue asks for NULL: AccountId = Integer.MinValue
        ' sets the column to NULL, while Nothing leaves it untouched.
        If b_accountsocietymapping.AccountId.HasValue Then
            If b_accountsocietymapping.AccountId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_accountsocietymapping.AccountId)
            End If
        End If

        ' RegistrationNo has no NULL sentinel in updates, so a non-Nothing string, even an empty
        ' one, is written as is.
        If Not b_accountsocietymapping.RegistrationNo Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.String, b_accountsocietymapping.RegistrationNo)
        End If

        If b_accountsocietymapping.CreatedBy.HasValue Then
            If b_accountsocietymapping.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_accountsocietymapping.CreatedBy)
            End If
        End If

        ' DateTime.MinValue is the NULL sentinel for the date columns in updates. Any other date
        ' is written unchanged.
        If b_accountsocietymapping.CreatedOn.HasValue Then
            If b_accountsocietymapping.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_accountsocietymapping.CreatedOn)
            End If
        End If

        If b_accountsocietymapping.LastModifiedBy.HasValue Then
            If b_accountsocietymapping.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_accountsocietymapping.LastModifiedBy)
            End If
        End If

        If b_accountsocietymapping.LastModifiedOn.HasValue Then
            If b_accountsocietymapping.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_accountsocietymapping.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the WHERE clause uses its placeholder. Criteria
        ' text has no placeholder to bind.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountSocietyMappingId"), DbType.Int32, b_accountsocietymapping.AccountSocietyMappingId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows the database reports as affected. This can be 0 when
                ' no row matches, or more than 1 when criteria match several rows.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule as Insert applies: the connection is closed only when no
            ' caller transaction is in use.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping) As Integer

        ' Deletes the single row whose key equals the entity's AccountSocietyMappingId.
        Return Delete(b_accountsocietymapping, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        ' Key-based delete inside the caller's transaction.
        Return Delete(b_accountsocietymapping, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(b_accountsocietymapping, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

        ' Criteria-based overloads pass no entity, so the criteria must be non-empty. With empty
        ' criteria, the full overload reads the key from the entity.
        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        ' Resolves the database the same default-or-named way as Insert and Update.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand

        Dim sqlCommand As New System.Text.StringBuilder

        ' No placeholders appear in this format string, so the text is appended unchanged.
        sqlCommand.AppendFormat("delete from b_AccountSocietyMapping")

        ' With empty criteria the key placeholder is used. Otherwise the criteria text becomes the
        ' WHERE clause as given and may match many rows.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AccountSocietyMappingId =  {0}", db.BuildParameterName("AccountSocietyMappingId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

        If String.IsNullOrEmpty(criteria) Then
            ' The entity supplies the key here, so it must not be Nothing whenever criteria is
            ' empty.
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountSocietyMappingId"), DbType.Int32, b_accountsocietymapping.AccountSocietyMappingId)

        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows deleted, which is 0 when nothing matched.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it, not when it belongs to the
            ' caller's transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Retrieves records from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        ' select * is used, and BuildList then reads columns by name. All seven columns it reads
        ' must be present in the table.
        Dim sqlCommand As String = "select * from b_AccountSocietyMapping"

        ' The criteria text is appended as the WHERE clause exactly as given. Empty criteria
        ' returns every row.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As System.Data.Common.DbDataReader = Nothing

        Try

            ' Runs outside any transaction. The reader stays open until the Finally block closes
            ' it.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

            ' The whole list is built while the reader is open, so the returned objects do not
            ' depend on the reader after it closes.
            Return BuildList(dataReader)

        Catch ex As Exception

            Throw ex

        Finally

            ' The check skips a reader that was never created because the query failed, and one
            ' that is already closed.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Retrieves all records from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

        ' Returns every row from the default database.
        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieves records from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieves a single record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal accountsocietymappingid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_AccountSocietyMapping

        ' The integer key is formatted into criteria text, so 42 becomes "AccountSocietyMappingId
        ' = 42" and goes through the general Retrieve path.
        Dim b_accountsocietymappingList As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping) = Retrieve(String.Format("AccountSocietyMappingId = {0}", accountsocietymappingid), connectionStringName)

        ' No matching row yields Nothing rather than an empty object. If several rows matched,
        ' only the first would be returned.
        If b_accountsocietymappingList.Count = 0 Then
            Return Nothing
        End If

        Return b_accountsocietymappingList(0)

    End Function


    ''' <summary>
    ''' Retrieves a single record from the b_AccountSocietyMapping table.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal accountsocietymappingid As Integer) As Pelravia.Bank.Model.b_AccountSocietyMapping

        ' Looks up the key on the default database.
        Return RetrieveByKey(accountsocietymappingid, String.Empty)

    End Function

    ''' <summary>
    ''' Builds a strongly typed list of b_AccountSocietyMapping business objects.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

        ' Returns an empty list, never Nothing, when the reader has no rows.
        Dim b_accountsocietymappingList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

        Dim b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping

        While dataReader.Read()

            ' Each row gets its own new model instance, so list entries never share state.
            b_accountsocietymapping = New Pelravia.Bank.Model.b_AccountSocietyMapping()

            ' A NULL column is skipped and the property keeps whatever value the model's
            ' constructor gives it. A non-NULL value must convert through CType to the property's
            ' type, for example an int column to Integer.
            If Not IsDBNull(dataReader("AccountSocietyMappingId")) Then
                b_accountsocietymapping.AccountSocietyMappingId = CType(dataReader("AccountSocietyMappingId"), Integer)
            End If

            If Not IsDBNull(dataReader("AccountId")) Then
                b_accountsocietymapping.AccountId = CType(dataReader("AccountId"), Integer)
            End If

            If Not IsDBNull(dataReader("RegistrationNo")) Then
                b_accountsocietymapping.RegistrationNo = CType(dataReader("RegistrationNo"), String)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_accountsocietymapping.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_accountsocietymapping.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_accountsocietymapping.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_accountsocietymapping.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            b_accountsocietymappingList.Add(b_accountsocietymapping)

        End While

        Return b_accountsocietymappingList

    End Function

    ''' <summary>
    ''' Maps each DataTable row onto a new model by reflection. Every public property of the model
    ''' needs a column with the same name, and each value is assigned directly, so column types must
    ''' match the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

        Dim dr As DataRow
        Dim b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping

        Dim j As Integer

        ' An empty table returns Nothing, not an empty list, so callers must check for Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else

            Dim b_accountsocietymappingList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)

            ' This first instance exists only to read the property list once before the loop, and
            ' each row then gets a fresh instance.
            b_accountsocietymapping = New Pelravia.Bank.Model.b_AccountSocietyMapping()

            Dim props() As System.Reflection.PropertyInfo = b_accountsocietymapping.GetType().GetProperties()

            For j = 0 To dt.Rows.Count - 1
                dr = dt.Rows.Item(j)

                b_accountsocietymapping = New Pelravia.Bank.Model.b_AccountSocietyMapping()

                For Each pi As System.Reflection.PropertyInfo In props

                    ' DBNull becomes Nothing, which leaves a nullable property without a value.
                    If (dr.Item(pi.Name) Is DBNull.Value) Then
                        pi.SetValue(b_accountsocietymapping, Nothing, Nothing)
                    Else
                        pi.SetValue(b_accountsocietymapping, dr.Item(pi.Name), Nothing)
                    End If

                Next

                b_accountsocietymappingList.Add(b_accountsocietymapping)

            Next

            b_accountsocietymapping = Nothing

            props = Nothing

            Return b_accountsocietymappingList

        End If

    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns mirror the public properties of the first list item, then
    ''' copies each item into one row. An empty list returns Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_accountsocietymappingList As System.Collections.Generic.List(Of Pelravia.Bank.Model.b_AccountSocietyMapping)) As DataTable

        If b_accountsocietymappingList.Count = 0 Then
            Return Nothing
        End If

        Dim props() As System.Reflection.PropertyInfo = b_accountsocietymappingList.Item(0).GetType.GetProperties
        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0

        Do While (i < props.Length)

            Dim [property] = props(i)
            ' A generic property type is reduced to its type argument by parsing its name. For
            ' example, "System.Nullable`1[System.Int32]" becomes "[System.Int32]" from the first
            ' bracket onward, then "System.Int32" once the brackets are removed. That name is
            ' resolved case-insensitively without throwing.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties such as String keep their own type as the column type.
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If

            i = (i + 1)

        Loop


        i = 0

        Do While (i < b_accountsocietymappingList.Count)

            ' The properties are read from the first item and reused for every item, so all items
            ' are expected to share that same type.
            Dim b_accountsocietymapping As Pelravia.Bank.Model.b_AccountSocietyMapping = CType(b_accountsocietymappingList.Item(i), Pelravia.Bank.Model.b_AccountSocietyMapping)
            dr = dt.NewRow

            Dim j As Integer = 0

            Do While (j < props.Length)

                Dim [property] As System.Reflection.PropertyInfo = props(j)
                ' A Nothing property value is stored as DBNull, so the cell holds a proper null.
                If ([property].GetValue(b_accountsocietymapping, Nothing) Is Nothing) Then
                    dr.Item([property].Name) = DBNull.Value
                Else
                    dr.Item([property].Name) = [property].GetValue(b_accountsocietymapping, Nothing)
                End If

                j = (j + 1)

            Loop

            ' Rows are added in list order, so row i matches item i of the input list.
            dt.Rows.Add(dr)

            i = (i + 1)

        Loop

        dr = Nothing
        props = Nothing
        Return dt

    End Function

#End Region


End Class

End Namespace
