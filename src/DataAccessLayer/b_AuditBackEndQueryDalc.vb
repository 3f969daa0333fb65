#Region " Namespaces "
Imports System.Text
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access class for the b_AuditBackEndQuery table, built on Enterprise Library's
    ''' Database. Every public overload funnels into one full worker per operation, which takes the
    ''' database from a named connection string, or from the default name in ConfigManager when that
    ''' name is empty. The worker builds parameterized SQL text and runs it alone or inside a
    ''' DbTransaction the caller supplies. BuildList maps reader rows to entities, while
    ''' ToListOfObjects and ToDataTable convert between entity lists and DataTables by reflection.
    ''' </summary>
    Public Class b_AuditBackEndQueryDalc

#Region "Insert Method"

        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery)

            ' The generated identity is written into this local and then dropped; callers that
            ' need it use an overload with a ByRef id.
            Dim newId As Integer = 0
            Insert(b_auditbackendquery, Nothing, String.Empty, newId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal connectionStringName As String)

            Dim newId As Integer = 0
            Insert(b_auditbackendquery, Nothing, connectionStringName, newId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByRef AuditBackEndQueryId As Integer)

            ' Passing the caller's variable ByRef lets the worker overload write the new identity
            ' straight back into it.
            Insert(b_auditbackendquery, Nothing, String.Empty, AuditBackEndQueryId)

        End Sub


        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal connectionStringName As String, ByRef AuditBackEndQueryId As Integer)

            Insert(b_auditbackendquery, Nothing, connectionStringName, AuditBackEndQueryId)

        End Sub


        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction, ByRef AuditBackEndQueryId As Integer)

            ' Runs inside the given transaction against the default connection name; the identity
            ' comes back through the ByRef argument.
            Insert(b_auditbackendquery, transaction, String.Empty, AuditBackEndQueryId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            ' Uses both the caller's transaction and a named connection string; the generated
            ' identity is discarded.
            Dim newId As Integer = 0
            Insert(b_auditbackendquery, transaction, connectionStringName, newId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction)

            Dim newId As Integer = 0
            Insert(b_auditbackendquery, transaction, String.Empty, newId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AuditBackEndQueryId As Integer)

            ' Worker for every Insert overload: builds one INSERT batch with a parameter per
            ' column and runs it with ExecuteScalar, then stores the scalar result, the new
            ' identity, in AuditBackEndQueryId. The entity's own AuditBackEndQueryId property is
            ' never sent, so the key value comes from the database.
            Dim db As Database

            ' An empty or Nothing name selects the default name from ConfigManager; any other
            ' value must name a connection string that DatabaseFactory can resolve.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder()
            Dim fieldValue As Object
            ' The order of this column list must match the order of the placeholders appended
            ' below, because SQL pairs them by position, not by name.
            sqlCommand.Append("insert into b_AuditBackEndQuery(")
            sqlCommand.Append("[TableName], [PrimaryKeyValue], [FieldChanged], [OldValue], [IsUpdated], [HostId], [HostName], [SYSTEMUSER], [WorkingDate], [SystemDate]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, e.g. "@TableName" on SQL
            ' Server, and the same call is repeated when the values are attached so the names
            ' match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("TableName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrimaryKeyValue"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FieldChanged"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OldValue"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsUpdated"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("HostId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("HostName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SYSTEMUSER"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("WorkingDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SystemDate"))
            sqlCommand.Append(")")

            ' scope_identity() in the same batch returns the identity created by this INSERT in
            ' the current scope, which is the single value ExecuteScalar reads back.
            sqlCommand.Append(" select scope_identity()")

            ' GetSqlStringCommand wraps the text as a plain-text command; the parameters added
            ' afterwards bind to the placeholders by name.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' Each property left as Nothing is sent as DBNull.Value, so the column is stored as
            ' NULL rather than being left out of the statement.
            If b_auditbackendquery.TableName IsNot Nothing Then
                fieldValue = b_auditbackendquery.TableName
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TableName"), DbType.String, fieldValue)


            If b_auditbackendquery.PrimaryKeyValue IsNot Nothing Then
                fieldValue = b_auditbackendquery.PrimaryKeyValue
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PrimaryKeyValue"), DbType.Int32, fieldValue)


            If b_auditbackendquery.FieldChanged IsNot Nothing Then
                fieldValue = b_auditbackendquery.FieldChanged
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FieldChanged"), DbType.String, fieldValue)


            If b_auditbackendquery.OldValue IsNot Nothing Then
                fieldValue = b_auditbackendquery.OldValue
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OldValue"), DbType.String, fieldValue)


            If b_auditbackendquery.IsUpdated IsNot Nothing Then
                fieldValue = b_auditbackendquery.IsUpdated
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsUpdated"), DbType.Boolean, fieldValue)


            If b_auditbackendquery.HostId IsNot Nothing Then
                fieldValue = b_auditbackendquery.HostId
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("HostId"), DbType.Int32, fieldValue)


            If b_auditbackendquery.HostName IsNot Nothing Then
                fieldValue = b_auditbackendquery.HostName
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("HostName"), DbType.String, fieldValue)


            If b_auditbackendquery.SYSTEMUSER IsNot Nothing Then
                fieldValue = b_auditbackendquery.SYSTEMUSER
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SYSTEMUSER"), DbType.String, fieldValue)


            ' A date equal to DateTime.MinValue is also treated as "no value", so both Nothing and
            ' MinValue end up as NULL in the date columns.
            If b_auditbackendquery.WorkingDate IsNot Nothing AndAlso b_auditbackendquery.WorkingDate.Value <> DateTime.MinValue Then
                fieldValue = b_auditbackendquery.WorkingDate
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDate"), DbType.DateTime, fieldValue)


            If b_auditbackendquery.SystemDate IsNot Nothing AndAlso b_auditbackendquery.SystemDate.Value <> DateTime.MinValue Then
                fieldValue = b_auditbackendquery.SystemDate
            Else
                fieldValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SystemDate"), DbType.DateTime, fieldValue)


            ' ExecuteScalar returns the first column of the first row, i.e. the scope_identity()
            ' result; CInt converts that numeric value to Integer, e.g. a returned 57 sets
            ' AuditBackEndQueryId to 57.
            Try
                If transaction Is Nothing Then
                    AuditBackEndQueryId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    AuditBackEndQueryId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                'Exception handling is the responsibility of the component´s container.
                ' If you do not want to thrown an exception when a error ocurr, remove the "Throw" statement.
                Throw ex
            Finally
                ' The connection is closed only when this method owns it; with a transaction, the
                ' connection belongs to the caller and must stay open for later commands and the
                ' final commit or rollback.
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

#Region "Update Method"

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery) As Integer

            ' Nothing criteria means the row is matched by the entity's AuditBackEndQueryId, using
            ' the default connection and no transaction.
            Return Update(b_auditbackendquery, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction) As Integer

            Return Update(b_auditbackendquery, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Matches by the entity's key inside the caller's transaction, against the named
            ' connection string.
            Return Update(b_auditbackendquery, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal criteria As String) As Integer

            ' Non-empty criteria replaces the key match; the text is placed verbatim after WHERE,
            ' so every row it matches receives the same values.
            Return Update(b_auditbackendquery, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(b_auditbackendquery, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(b_auditbackendquery, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the b_AuditBackEndQuery table.
        ''' </summary>
        Public Shared Function Update(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Worker for every Update overload: builds the SET list only from properties that are
            ' not Nothing, so a partially filled entity changes just those columns, and returns
            ' the row count from ExecuteNonQuery. Example: with only TableName and HostId set and
            ' no criteria, the SQL is "update b_AuditBackEndQuery set TableName = @TableName,
            ' HostId = @HostId  where  AuditBackEndQueryId = @AuditBackEndQueryId" on a provider
            ' that uses the "@" prefix.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As New StringBuilder()


            ' A comma goes before every assignment except the first, decided by whether the
            ' builder is still empty, so the list never starts or ends with a separator.
            If b_auditbackendquery.TableName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TableName = {0}", db.BuildParameterName("TableName"))
            End If


            If b_auditbackendquery.PrimaryKeyValue IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrimaryKeyValue = {0}", db.BuildParameterName("PrimaryKeyValue"))
            End If


            If b_auditbackendquery.FieldChanged IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FieldChanged = {0}", db.BuildParameterName("FieldChanged"))
            End If


            If b_auditbackendquery.OldValue IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OldValue = {0}", db.BuildParameterName("OldValue"))
            End If


            If b_auditbackendquery.IsUpdated IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsUpdated = {0}", db.BuildParameterName("IsUpdated"))
            End If


            If b_auditbackendquery.HostId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("HostId = {0}", db.BuildParameterName("HostId"))
            End If


            If b_auditbackendquery.HostName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("HostName = {0}", db.BuildParameterName("HostName"))
            End If


            If b_auditbackendquery.SYSTEMUSER IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SYSTEMUSER = {0}", db.BuildParameterName("SYSTEMUSER"))
            End If


            If b_auditbackendquery.WorkingDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("WorkingDate = {0}", db.BuildParameterName("WorkingDate"))
            End If


            If b_auditbackendquery.SystemDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SystemDate = {0}", db.BuildParameterName("SystemDate"))
            End If


            ' When no property is set there is nothing to update, so 0 is returned without opening
            ' a connection or running any SQL.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Criteria is checked here and again when parameters are added; both checks must agree
            ' so the AuditBackEndQueryId placeholder always has a matching parameter.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  AuditBackEndQueryId = {0}", db.BuildParameterName("AuditBackEndQueryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted at position 0 only now, because the
            ' emptiness checks above rely on the builder holding nothing but the SET list.
            sqlCommand.Insert(0, "update b_AuditBackEndQuery set ")
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' These parameter blocks repeat the exact Nothing tests used to build the SET list;
            ' changing one without the other leaves a placeholder without a value or adds a
            ' parameter the SQL never names.
            If b_auditbackendquery.TableName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TableName"), DbType.String, b_auditbackendquery.TableName)
            End If


            ' Int32.MinValue serves as the marker for writing NULL, since Nothing here means
            ' "leave the column unchanged"; e.g. PrimaryKeyValue = Int32.MinValue still emits
            ' "PrimaryKeyValue = @PrimaryKeyValue" but binds DBNull.
            If b_auditbackendquery.PrimaryKeyValue IsNot Nothing Then
                If b_auditbackendquery.PrimaryKeyValue.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrimaryKeyValue"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrimaryKeyValue"), DbType.Int32, b_auditbackendquery.PrimaryKeyValue)
                End If
            End If


            ' String properties have no NULL marker: a non-Nothing string, including an empty one,
            ' is written as it is, and Nothing keeps the stored value.
            If b_auditbackendquery.FieldChanged IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FieldChanged"), DbType.String, b_auditbackendquery.FieldChanged)
            End If


            If b_auditbackendquery.OldValue IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OldValue"), DbType.String, b_auditbackendquery.OldValue)
            End If


            If b_auditbackendquery.IsUpdated IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsUpdated"), DbType.Boolean, b_auditbackendquery.IsUpdated)
            End If


            If b_auditbackendquery.HostId IsNot Nothing Then
                If b_auditbackendquery.HostId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("HostId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("HostId"), DbType.Int32, b_auditbackendquery.HostId)
                End If
            End If


            If b_auditbackendquery.HostName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("HostName"), DbType.String, b_auditbackendquery.HostName)
            End If


            If b_auditbackendquery.SYSTEMUSER IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SYSTEMUSER"), DbType.String, b_auditbackendquery.SYSTEMUSER)
            End If


            ' DateTime.MinValue is the NULL marker for the date columns, in the same way
            ' Int32.MinValue is for PrimaryKeyValue and HostId.
            If b_auditbackendquery.WorkingDate IsNot Nothing Then
                If b_auditbackendquery.WorkingDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDate"), DbType.DateTime, b_auditbackendquery.WorkingDate)
                End If
            End If


            If b_auditbackendquery.SystemDate IsNot Nothing Then
                If b_auditbackendquery.SystemDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SystemDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SystemDate"), DbType.DateTime, b_auditbackendquery.SystemDate)
                End If
            End If


            ' Only the key path needs this parameter; with criteria, the WHERE text carries its
            ' own values.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AuditBackEndQueryId"), DbType.Int32, b_auditbackendquery.AuditBackEndQueryId)
            End If

            ' ExecuteNonQuery returns the number of affected rows, which becomes this function's
            ' result; 0 means no row matched the WHERE clause.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                'Exception handling is the responsibility of the component´s container.
                ' If you do not want to thrown an exception when a error ocurr, remove the "Throw" statement.
                Throw ex
            Finally
                ' Only a connection opened for this call is closed here; a caller's transaction
                ' keeps its connection open.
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

#Region "Delete Method"

        ''' <summary>
        '''  Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal b_auditbackendquery As b_AuditBackEndQuery) As Integer

            ' Deletes the single row whose AuditBackEndQueryId equals the entity's key, on the
            ' default connection with no transaction.
            Return Delete(b_auditbackendquery, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        '''  Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction) As Integer

            Return Delete(b_auditbackendquery, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        '''  Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Deletes by the entity's key inside the caller's transaction, against the named
            ' connection string.
            Return Delete(b_auditbackendquery, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        '''  Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            ' Passes Nothing for the entity, so criteria must be non-empty here, because the
            ' worker reads the key from the entity only when criteria is empty.
            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        '''  Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        '''  Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal b_auditbackendquery As b_AuditBackEndQuery, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Worker for every Delete overload. With empty criteria it deletes by the entity's
            ' AuditBackEndQueryId through a parameter; otherwise the criteria text becomes the
            ' WHERE clause verbatim and may remove many rows. Example: criteria "HostId = 5"
            ' yields "delete from b_AuditBackEndQuery where HostId = 5". The result is the
            ' affected row count.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from b_AuditBackEndQuery")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where AuditBackEndQueryId =  {0}", db.BuildParameterName("AuditBackEndQueryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString)


            ' The entity is read only on this path, so it must be supplied whenever criteria is
            ' empty.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AuditBackEndQueryId"), DbType.Int32, b_auditbackendquery.AuditBackEndQueryId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                'Exception handling is the responsibility of the component´s container.
                ' If you do not want to thrown an exception when a error ocurr, remove the "Throw" statement.
                Throw ex
            Finally
                ' Closes the connection only when no caller transaction owns it, matching the rule
                ' in the Insert and Update workers.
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

#Region "Retrieve Method"

        ''' <summary>
        ''' Retrieves a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_AuditBackEndQuery)

            ' Retrieve worker: runs select * with the criteria text appended verbatim after WHERE;
            ' empty criteria returns every row in the table.
            Dim OpenReader As String = "select * from b_AuditBackEndQuery"

            If Not String.IsNullOrEmpty(criteria) Then
                OpenReader += " where " & criteria
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                ' The rows are mapped into a complete list before Finally runs, so the reader can
                ' be closed while the returned objects stay usable.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, OpenReader), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                'Exception handling is the responsibility of the component´s container.
                ' If you do not want to thrown an exception when a error ocurr, remove the "Throw" statement.
                Throw ex
            Finally
                ' The reader is still Nothing if ExecuteReader itself failed, hence the check
                ' before closing it.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' Retrieves a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_AuditBackEndQuery)

            ' Empty criteria and an empty connection name return all rows from the default
            ' database.
            Dim listOfObjects As List(Of b_AuditBackEndQuery) = Retrieve(String.Empty, String.Empty)
            Return listOfObjects

        End Function

        ''' <summary>
        ''' Retrieves a record from the b_AuditBackEndQuery table by a composite primary key.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_AuditBackEndQuery)

            Dim listOfObjects As List(Of b_AuditBackEndQuery) = Retrieve(criteria, String.Empty)
            Return listOfObjects

        End Function

        ''' <summary>
        ''' Retrieves a record from the b_AuditBackEndQuery table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal auditbackendqueryid As Integer, ByVal connectionStringName As String) As b_AuditBackEndQuery

            ' The integer key is formatted into the criteria text rather than bound as a
            ' parameter, e.g. 42 gives "AuditBackEndQueryId = 42".
            Dim listOfObjects As List(Of b_AuditBackEndQuery) = Retrieve(String.Format("AuditBackEndQueryId = {0}", auditbackendqueryid), connectionStringName)
            ' No matching row yields Nothing rather than an exception; otherwise only the first
            ' returned row is used.
            If listOfObjects.Count = 0 Then
                Return Nothing
            End If

            Return listOfObjects(0)


        End Function


        ''' <summary>
        ''' Retrieves a record from the b_AuditBackEndQuery table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal auditbackendqueryid As Integer) As b_AuditBackEndQuery

            Return RetrieveByKey(auditbackendqueryid, String.Empty)

        End Function

#Region "BuildList"

        ''' <summary>
        ''' Reads rows forward until Read returns False and creates one entity per row, matching
        ''' columns by name. A DBNull column leaves that property at the value it has on a new
        ''' b_AuditBackEndQuery. Asking for a column the result set lacks throws, so the SELECT must
        ''' return all eleven columns named here.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_AuditBackEndQuery)

            Dim tempList As New List(Of b_AuditBackEndQuery)

            While dataReader.Read()

                Dim tempb_auditbackendquery As New b_AuditBackEndQuery
                If Not IsDBNull(dataReader("AuditBackEndQueryId")) Then
                    ' CInt, CStr, CBool and CDate convert the boxed provider values to the
                    ' property types; a value that cannot be converted throws an
                    ' InvalidCastException here.
                    tempb_auditbackendquery.AuditBackEndQueryId = CInt(dataReader("AuditBackEndQueryId"))
                End If

                If Not IsDBNull(dataReader("TableName")) Then
                    tempb_auditbackendquery.TableName = CStr(dataReader("TableName"))
                End If

                If Not IsDBNull(dataReader("PrimaryKeyValue")) Then
                    tempb_auditbackendquery.PrimaryKeyValue = CInt(dataReader("PrimaryKeyValue"))
                End If

                If Not IsDBNull(dataReader("FieldChanged")) Then
                    tempb_auditbackendquery.FieldChanged = CStr(dataReader("FieldChanged"))
                End If

                If Not IsDBNull(dataReader("OldValue")) Then
                    tempb_auditbackendquery.OldValue = CStr(dataReader("OldValue"))
                End If

                If Not IsDBNull(dataReader("IsUpdated")) Then
                    tempb_auditbackendquery.IsUpdated = CBool(dataReader("IsUpdated"))
                End If

                If Not IsDBNull(dataReader("HostId")) Then
                    tempb_auditbackendquery.HostId = CInt(dataReader("HostId"))
                End If

                If Not IsDBNull(dataReader("HostName")) Then
                    tempb_auditbackendquery.HostName = CStr(dataReader("HostName"))
                End If

                If Not IsDBNull(dataReader("SYSTEMUSER")) Then
                    tempb_auditbackendquery.SYSTEMUSER = CStr(dataReader("SYSTEMUSER"))
                End If

                If Not IsDBNull(dataReader("WorkingDate")) Then
                    tempb_auditbackendquery.WorkingDate = CDate(dataReader("WorkingDate"))
                End If

                If Not IsDBNull(dataReader("SystemDate")) Then
                    tempb_auditbackendquery.SystemDate = CDate(dataReader("SystemDate"))
                End If

                tempList.Add(tempb_auditbackendquery)

            End While

            Dim listOfObjects As List(Of b_AuditBackEndQuery) = tempList
            Return listOfObjects

        End Function

#End Region

#Region " Convert To List of Custom Objects "
        ''' <summary>
        ''' Converts a DataTable to a List of Custom Objects.
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_AuditBackEndQuery)

            ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
            ' before iterating.
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim tempList As New List(Of b_AuditBackEndQuery)
            Dim tempb_auditbackendquery As New b_AuditBackEndQuery
            Dim row As DataRow
            Dim i As Integer
            Dim properties() As System.Reflection.PropertyInfo

            ' The property list is taken once from this throwaway instance and reused for every
            ' row; each public property, including AuditBackEndQueryId, needs a column with the
            ' same name in dt, or row(info.Name) throws.
            properties = tempb_auditbackendquery.GetType().GetProperties()

            ' i starts at 0 through the Integer default, and each pass builds a fresh entity so no
            ' two rows share an instance.
            While i < dt.Rows.Count
                row = dt.Rows(i)
                tempb_auditbackendquery = New b_AuditBackEndQuery

                For Each info As System.Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing on the property, and other values are assigned
                    ' exactly as stored, so each column's data type must already fit the property
                    ' type; SetValue performs no conversion.
                    If row(info.Name) Is DBNull.Value Then
                        info.SetValue(tempb_auditbackendquery, Nothing, Nothing)
                    Else
                        info.SetValue(tempb_auditbackendquery, row(info.Name), Nothing)
                    End If
                Next

                tempList.Add(tempb_auditbackendquery)

                i = i + 1
            End While

            tempb_auditbackendquery = Nothing
            properties = Nothing

            Return tempList

        End Function
#End Region

#Region " Convert To DataTable "
        ''' <summary>
        ''' Converts a List of b_AuditBackEndQuery class to a DataTable.
        ''' </summary>
        ''' <param name="b_auditbackendqueryList"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal b_auditbackendqueryList As List(Of b_AuditBackEndQuery)) As DataTable

            ' An empty list returns Nothing rather than an empty table.
            If (b_auditbackendqueryList.Count = 0) Then
                Return Nothing
            End If

            ' The columns come from the runtime type of the first item and are applied to every
            ' item, so all items must expose those same properties.
            Dim properties() As System.Reflection.PropertyInfo = b_auditbackendqueryList(0).GetType().GetProperties()

            Dim dt As New DataTable
            Dim row As DataRow

            Dim i As Integer = 0

            While i < properties.Length
                Dim info As System.Reflection.PropertyInfo = properties(i)

                ' A DataColumn cannot take a Nullable type, so the underlying type name is cut out
                ' of the generic name: "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
                ' after Substring, then "System.Int32" once the brackets are removed, and
                ' Type.GetType resolves it with throwOnError False and ignoreCase True.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, System.Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                i = i + 1
            End While


            i = 0
            While i < b_auditbackendqueryList.Count
                Dim tempb_auditbackendquery As b_AuditBackEndQuery = b_auditbackendqueryList(i)
                ' NewRow gives a row with this table's schema, but the row becomes part of dt only
                ' when Rows.Add runs after all its columns are filled.
                row = dt.NewRow()

                Dim j As Integer = 0
                While j < properties.Length
                    Dim info As System.Reflection.PropertyInfo = properties(j)
                    ' Nothing values are stored as DBNull.Value because DataRow columns represent
                    ' missing data with DBNull, not Nothing.
                    If info.GetValue(tempb_auditbackendquery, Nothing) Is Nothing Then
                        row(info.Name) = DBNull.Value
                    Else
                        row(info.Name) = info.GetValue(tempb_auditbackendquery, Nothing)
                    End If
                    j = j + 1
                End While

                dt.Rows.Add(row)
                i = i + 1
            End While

            properties = Nothing
            row = Nothing

            Return dt

        End Function
#End Region

#End Region

    End Class
End Namespace
