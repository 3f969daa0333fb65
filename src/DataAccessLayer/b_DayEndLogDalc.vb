#Region " Namespaces "

Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access class for the b_DayEndLog table. Each operation has one full overload
    ''' that does the work and several shorter overloads that fill the missing arguments with
    ''' Nothing or String.Empty and forward to it. Every full overload takes its Database from the
    ''' given connection-string name, or from ConfigManager.ConnectionStringName when that name is
    ''' null or empty. It builds parameterized SQL text and runs it either on its own connection or
    ''' inside a caller-supplied DbTransaction. Retrieval goes through BuildList, while
    ''' ToListOfObjects and ToDataTable convert between rows and entities by matching public
    ''' property names to column names.
    ''' </summary>
    Public Class b_DayEndLogDalc

        ''' <summary>
        ''' The new identity is discarded; the local only satisfies the ByRef parameter of the full
        ''' overload.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog)
            Dim DayEndLogId As Int32 = 0
            Insert(b_dayendlog, Nothing, String.Empty, DayEndLogId)
        End Sub

        ''' <summary>
        ''' The named connection string picks the database, and the insert runs on its own
        ''' connection with no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByVal connectionStringName As String)

            Dim DayEndLogId As Int32 = 0
            Insert(b_dayendlog, Nothing, connectionStringName, DayEndLogId)

        End Sub

        ''' <summary>
        ''' Use this overload when the generated key is needed; DayEndLogId is overwritten with the
        ''' identity of the inserted row.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByRef DayEndLogId As Int32)

            Insert(b_dayendlog, Nothing, String.Empty, DayEndLogId)

        End Sub

        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByVal connectionStringName As String, ByRef DayEndLogId As Int32)

            Insert(b_dayendlog, Nothing, connectionStringName, DayEndLogId)

        End Sub

        ''' <summary>
        ''' Passing a transaction enlists the insert in it, so the row is committed only when the
        ''' caller commits, and the connection is left open for the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction, ByRef DayEndLogId As Int32)

            Insert(b_dayendlog, transaction, String.Empty, DayEndLogId)

        End Sub


        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim DayEndLogId As Int32 = 0
            Insert(b_dayendlog, transaction, connectionStringName, DayEndLogId)
        End Sub

        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction)
            Dim DayEndLogId As Int32 = 0
            Insert(b_dayendlog, transaction, String.Empty, DayEndLogId)
        End Sub


        ''' <summary>
        ''' Full insert: writes all eight non-key columns in one statement and returns the new key
        ''' through DayEndLogId. A null WorkingDateId, CreatedBy, LastModifiedBy or sessionnumber,
        ''' or a Nothing ActivityName or Value, is stored as NULL. CreatedOn and LastModifiedOn are
        ''' also stored as NULL when they equal DateTime.MinValue. The entity must not be Nothing,
        ''' since each property is read unconditionally.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DayEndLogId As Int32)

            Dim db As Database
            ' An empty name falls back to the configured default connection string, so the
            ' String.Empty passed by the short overloads means "use the default database".
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand
            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into b_DayEndLog(")

            sqlCommand.Append("[WorkingDateId], [ActivityName], [Value], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [sessionnumber]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, giving names such as
            ' @WorkingDateId on SQL Server. The same call is repeated when each parameter is
            ' added, so placeholder and parameter names always match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("WorkingDateId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActivityName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Value"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("sessionnumber"))
            sqlCommand.Append(")")
            ' The trailing select returns scope_identity(), the identity value generated by this
            ' insert in the same scope, which ExecuteScalar reads back as the first column of the
            ' first row.
            sqlCommand.Append(" select scope_identity()")
            command = db.GetSqlStringCommand(sqlCommand.ToString())
            ' objval is reused for every column. Each block sets it to the property value or
            ' DBNull.Value just before the matching parameter is added, so only the parameter
            ' names, not the block order, have to agree with the column list.
            Dim objval As Object
            If b_dayendlog.WorkingDateId.HasValue Then
                objval = b_dayendlog.WorkingDateId
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("WorkingDateId"), DbType.Int32, objval)
            If Not (b_dayendlog.ActivityName Is Nothing) Then
                objval = b_dayendlog.ActivityName
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("ActivityName"), DbType.String, objval)
            If Not (b_dayendlog.Value Is Nothing) Then
                objval = b_dayendlog.Value
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Value"), DbType.String, objval)
            If b_dayendlog.CreatedBy.HasValue Then
                objval = b_dayendlog.CreatedBy
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, objval)
            ' A CreatedOn equal to DateTime.MinValue counts as unset. A default-initialised Date
            ' assigned to the property therefore still inserts NULL rather than the minimum date.
            If b_dayendlog.CreatedOn.HasValue AndAlso b_dayendlog.CreatedOn.Value <> DateTime.MinValue Then
                objval = b_dayendlog.CreatedOn
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, objval)
            If b_dayendlog.LastModifiedBy.HasValue Then
                objval = b_dayendlog.LastModifiedBy
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objval)
            If b_dayendlog.LastModifiedOn.HasValue AndAlso b_dayendlog.LastModifiedOn.Value <> DateTime.MinValue Then
                objval = b_dayendlog.LastModifiedOn
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objval)
            If b_dayendlog.sessionnumber.HasValue Then
                objval = b_dayendlog.sessionnumber
            Else
                objval = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("sessionnumber"), DbType.Int32, objval)

            Try
                If (transaction Is Nothing) Then
                    ' SQL Server returns scope_identity as a numeric value, and CType narrows it
                    ' to Int32; a key beyond the Int32 range would make this conversion throw.
                    DayEndLogId = CType(db.ExecuteScalar(command), Int32)
                Else
                    DayEndLogId = CType(db.ExecuteScalar(command, transaction), Int32)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only without a transaction is the connection this method's to close. With a
                ' transaction the connection belongs to the caller, who still needs it open to
                ' commit or roll back.
                If (transaction Is Nothing) Then
                    If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates the row whose key is b_dayendlog.DayEndLogId, because a Nothing criteria selects
        ''' the key-based where clause.
        ''' </summary>
        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog) As Integer
            Return Update(b_dayendlog, Nothing, Nothing, String.Empty)
        End Function


        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction) As Integer
            Return Update(b_dayendlog, Nothing, transaction, String.Empty)
        End Function



        ''' <summary>
        ''' The update joins the caller's transaction on the named database and still matches by the
        ''' entity's key.
        ''' </summary>
        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_dayendlog, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' With criteria, the set clause is applied to every row matched by the given where text
        ''' instead of to the entity's key.
        ''' </summary>
        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog, ByVal criteria As String) As Integer
            Return Update(b_dayendlog, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_dayendlog, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_dayendlog, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full update: only properties that carry a value appear in the set clause, so unset
        ''' properties leave their columns unchanged. To write NULL to an Int32 column the property
        ''' must hold Integer.MinValue, and to a date column DateTime.MinValue. String columns
        ''' cannot be cleared this way, because Nothing strings are left out. Returns the affected
        ''' row count, or 0 without touching the database when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal b_dayendlog As b_DayEndLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand
            Dim updateCommand As New StringBuilder()

            If b_dayendlog.WorkingDateId.HasValue Then
                ' A separator is added only once the builder already holds an assignment, so the
                ' clause never starts with a comma.
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("WorkingDateId = {0}", db.BuildParameterName("WorkingDateId"))
            End If
            If Not b_dayendlog.ActivityName Is Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("ActivityName = {0}", db.BuildParameterName("ActivityName"))
            End If
            If Not b_dayendlog.Value Is Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
            End If
            If b_dayendlog.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If b_dayendlog.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_dayendlog.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If b_dayendlog.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If b_dayendlog.sessionnumber.HasValue Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("sessionnumber = {0}", db.BuildParameterName("sessionnumber"))
            End If

            ' Checked before the where clause and the leading update text are added, because at
            ' this point the builder holds only assignments. An entity with nothing set would
            ' otherwise produce "update b_DayEndLog set  where ...", which is not valid SQL.
            If updateCommand.Length = 0 Then
                Return 0
            End If

            ' Example, assuming the "@" prefix: with only ActivityName and sessionnumber set and
            ' no criteria, the text becomes "update b_DayEndLog set ActivityName = @ActivityName,
            ' sessionnumber = @sessionnumber  where  DayEndLogId = @DayEndLogId". Criteria text is
            ' appended exactly as given, so it must be valid SQL for this table, and it adds no
            ' parameters of its own.
            If String.IsNullOrEmpty(criteria) Then
                updateCommand.AppendFormat("  where  DayEndLogId = {0}", db.BuildParameterName("DayEndLogId"))
            Else
                updateCommand.AppendFormat(" where {0}", criteria)
            End If

            ' Prepended last so that the emptiness test above could look at the assignments alone.
            updateCommand.Insert(0, "update b_DayEndLog set ")
            command = db.GetSqlStringCommand(updateCommand.ToString())

            ' Parameters are added under exactly the same conditions as their assignments above.
            ' If one side changes without the other, the command ends up with a placeholder that
            ' has no parameter, or a parameter with no placeholder.
            If b_dayendlog.WorkingDateId.HasValue Then
                ' Integer.MinValue is the sentinel for "set this column to NULL", since HasValue
                ' already means "include this column".
                If b_dayendlog.WorkingDateId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("WorkingDateId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("WorkingDateId"), DbType.Int32, b_dayendlog.WorkingDateId)
                End If
            End If
            If Not b_dayendlog.ActivityName Is Nothing Then
                db.AddInParameter(command, db.BuildParameterName("ActivityName"), DbType.String, b_dayendlog.ActivityName)
            End If
            If Not b_dayendlog.Value Is Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Value"), DbType.String, b_dayendlog.Value)
            End If
            If b_dayendlog.CreatedBy.HasValue Then
                If b_dayendlog.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, b_dayendlog.CreatedBy)
                End If
            End If
            If b_dayendlog.CreatedOn.HasValue Then
                If b_dayendlog.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_dayendlog.CreatedOn)
                End If
            End If
            If b_dayendlog.LastModifiedBy.HasValue Then
                If b_dayendlog.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_dayendlog.LastModifiedBy)
                End If
            End If
            If b_dayendlog.LastModifiedOn.HasValue Then
                If b_dayendlog.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_dayendlog.LastModifiedOn)
                End If
            End If
            If b_dayendlog.sessionnumber.HasValue Then
                If b_dayendlog.sessionnumber.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("sessionnumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("sessionnumber"), DbType.Int32, b_dayendlog.sessionnumber)
                End If
            End If
            ' The key parameter exists only when the key-based where clause was used; with
            ' criteria, nothing is bound to DayEndLogId.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("DayEndLogId"), DbType.Int32, b_dayendlog.DayEndLogId)
            End If
            Dim result As Integer
            Try
                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery returns the number of rows changed. That is 0 when the key
                    ' matches no row, and it can be many when criteria is used.
                    result = db.ExecuteNonQuery(command)
                Else
                    result = db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function


        ''' <summary>
        ''' Deletes by the entity's DayEndLogId; the entity must not be Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal b_dayendlog As b_DayEndLog) As Integer
            Return Delete(b_dayendlog, Nothing, Nothing, String.Empty)
        End Function


        Public Shared Function Delete(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_dayendlog, Nothing, transaction, String.Empty)
        End Function


        Public Shared Function Delete(ByVal b_dayendlog As b_DayEndLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_dayendlog, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing as the entity, so the criteria must be
        ''' non-empty. An empty one would make the full overload read DayEndLogId from Nothing and
        ''' throw.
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
        ''' Full delete: removes the row matched by the entity's key, or every row matched by the
        ''' criteria text when one is given, and returns the number of rows removed. With a
        ''' transaction, the delete takes effect only when the caller commits.
        ''' </summary>
        Public Shared Function Delete(ByVal b_dayendlog As b_DayEndLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand
            Dim sqlCommand As New StringBuilder()

            sqlCommand.AppendFormat("delete from b_DayEndLog")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where DayEndLogId =  {0}", db.BuildParameterName("DayEndLogId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            command = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                ' The entity is read only here, on the key path, which is why the criteria
                ' overloads can pass Nothing for it.
                db.AddInParameter(command, db.BuildParameterName("DayEndLogId"), DbType.Int32, b_dayendlog.DayEndLogId)
            End If
            Dim result As Int32
            Try
                If (transaction Is Nothing) Then
                    result = CType(db.ExecuteNonQuery(command), Int32)
                Else
                    result = CType(db.ExecuteNonQuery(command, transaction), Int32)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Returns every row matched by the optional criteria as entities, in the order the
        ''' database returns them, since no order by is added. An empty result gives an empty list,
        ''' not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DayEndLog)
            Dim sqlSelect As String = "select * from b_DayEndLog"
            ' The criteria follows " where " exactly as given; an empty or Nothing criteria reads
            ' the whole table.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlSelect = String.Concat(sqlSelect, " where ", criteria)
            End If
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' ExecuteReader is called without a transaction, so reads never join a caller's
                ' transaction. BuildList consumes the whole reader before Finally closes it, and
                ' Finally still closes it when BuildList throws.
                dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlSelect), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If ((Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Reads every row of the table from the default database.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_DayEndLog)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DayEndLog)
            Return Retrieve(criteria, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(ByVal dayendlogid As Int32, ByVal connectionStringName As String) As b_DayEndLog
            ' The key is formatted into the criteria text, so 42 gives "DayEndLogId = 42"; because
            ' the key is an Int32, the text is always a plain number.
            Dim resultList As List(Of b_DayEndLog) = Retrieve(String.Format("DayEndLogId = {0}", dayendlogid), connectionStringName)
            ' No match returns Nothing; if several rows matched, only the first would be returned.
            If resultList.Count = 0 Then
                Return Nothing
            End If
            Return resultList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal dayendlogid As Int32) As b_DayEndLog
            Return RetrieveByKey(dayendlogid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each remaining reader row to a new entity by column name. Column order therefore
        ''' does not matter, but all nine named columns must be in the result set, or the reader's
        ''' indexer throws. A DBNull column skips its assignment and leaves the property at its
        ''' default, which is Nothing for the nullable ones.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_DayEndLog)
            Dim resultList As New List(Of b_DayEndLog)
            ' Read advances one row per pass and returns False after the last row, so the reader
            ' is fully consumed and holds nothing more for the caller.
            Do While dataReader.Read()
                Dim item As New b_DayEndLog()

                If Not IsDBNull(dataReader("DayEndLogId")) Then
                    item.DayEndLogId = CInt(dataReader("DayEndLogId"))
                End If
                If Not IsDBNull(dataReader("WorkingDateId")) Then
                    item.WorkingDateId = CInt(dataReader("WorkingDateId"))
                End If
                If Not IsDBNull(dataReader("ActivityName")) Then
                    item.ActivityName = CStr(dataReader("ActivityName"))
                End If
                If Not IsDBNull(dataReader("Value")) Then
                    item.Value = CStr(dataReader("Value"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    item.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    item.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    item.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    item.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("sessionnumber")) Then
                    item.sessionnumber = CInt(dataReader("sessionnumber"))
                End If
                resultList.Add(item)
            Loop
            Return resultList
        End Function

        ''' <summary>
        ''' Copies each DataTable row into a new entity through reflection, assigning every public
        ''' property from the column of the same name. The table must have a column for each
        ''' property, or the row indexer throws. DBNull becomes Nothing. An empty table returns
        ''' Nothing rather than an empty list, so callers must check for it.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DayEndLog)
            Dim rowCount As Integer = dt.Rows.Count
            If rowCount = 0 Then
                Return Nothing
            Else
                Dim listOfObjects As List(Of b_DayEndLog) = New List(Of b_DayEndLog)()
                Dim dataRowObject_b_DayEndLog As b_DayEndLog = New b_DayEndLog()
                ' Property metadata is read once from a throwaway instance and reused for every
                ' row, since all rows map to the same type.
                Dim tmpType1 As Type = dataRowObject_b_DayEndLog.[GetType]()
                Dim propertiesInfo_b_DayEndLog As PropertyInfo() = tmpType1.GetProperties()
                Dim ITERATOR As Integer = 0
                Do While ITERATOR < rowCount
                    Dim row As DataRow = dt.Rows(ITERATOR)
                    dataRowObject_b_DayEndLog = New b_DayEndLog()

                    For Each prop As Reflection.PropertyInfo In propertiesInfo_b_DayEndLog
                        If row(prop.Name) Is DBNull.Value Then
                            prop.SetValue(dataRowObject_b_DayEndLog, Nothing, Nothing)
                        Else
                            ' The raw column value is assigned without conversion, so each
                            ' column's data type must be assignable to its property type, such as
                            ' an Int32 column to a Nullable(Of Int32) property; a mismatch makes
                            ' SetValue throw.
                            prop.SetValue(dataRowObject_b_DayEndLog, row(prop.Name), Nothing)
                        End If
                    Next
                    listOfObjects.Add(dataRowObject_b_DayEndLog)
                    ITERATOR += 1
                Loop
                dataRowObject_b_DayEndLog = Nothing
                propertiesInfo_b_DayEndLog = Nothing

                Return listOfObjects
            End If
        End Function


        ''' <summary>
        ''' Builds a DataTable with one column per public property of the list's element type and
        ''' one row per entity, the reverse of ToListOfObjects for the same property set. An empty
        ''' list returns Nothing, and a Nothing list throws on Count.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_dayendlogList As List(Of b_DayEndLog)) As DataTable
            If b_dayendlogList.Count = 0 Then
                Return Nothing
            End If
            ' The column schema is taken from the first item's runtime type, so every item in the
            ' list is expected to expose the same properties.
            Dim propertiesInfo_b_DayEndLog As PropertyInfo() = b_dayendlogList(0).[GetType]().GetProperties()
            Dim listOfDataTables As DataTable = New DataTable()
            Dim ITERATOR As Integer = 0
            While ITERATOR < propertiesInfo_b_DayEndLog.Length
                Dim tmpPropertyInfo As PropertyInfo = propertiesInfo_b_DayEndLog(ITERATOR)
                'Checking Property Type is generic or not
                If tmpPropertyInfo.PropertyType.IsGenericType Then
                    ' A DataColumn cannot hold a Nullable(Of T) type, so the underlying type is
                    ' taken from the type's name. "System.Nullable`1[System.Int32]" is cut from
                    ' the first "[" and stripped of brackets to "System.Int32", then resolved by
                    ' Type.GetType without throwing and ignoring case.
                    listOfDataTables.Columns.Add(New DataColumn(tmpPropertyInfo.Name, Type.[GetType](tmpPropertyInfo.PropertyType.ToString().Substring(tmpPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    listOfDataTables.Columns.Add(New DataColumn(tmpPropertyInfo.Name, tmpPropertyInfo.PropertyType))
                End If

                ITERATOR += 1
            End While
            For Each item As b_DayEndLog In b_dayendlogList
                Dim newRow As DataRow = listOfDataTables.NewRow()
                For Each prop As Reflection.PropertyInfo In propertiesInfo_b_DayEndLog
                    ' A Nothing property value is stored as DBNull.Value, the data row's marker
                    ' for an empty cell. A Nullable value that is set is boxed as its underlying
                    ' type, so it fits the column created above.
                    If prop.GetValue(item, Nothing) Is Nothing Then
                        newRow(prop.Name) = DBNull.Value
                    Else
                        newRow(prop.Name) = prop.GetValue(item, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row n of the table corresponds to item n of the
                ' list.
                listOfDataTables.Rows.Add(newRow)
            Next
            propertiesInfo_b_DayEndLog = Nothing
            Return listOfDataTables
        End Function

    End Class
End Namespace
