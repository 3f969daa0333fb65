Imports System.Text
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    Public Class G_OrgElement_Head_Ac_MapDalc

        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(ByVal g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map)
            Insert(g_orgelement_head_ac_map, Nothing, String.Empty, 0)
        End Sub

        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, ByVal connectionStringName As String)
            ' The connection string name chooses which database is used; the id variable is a
            ' literal 0, so the generated key is not returned.
            Insert(g_orgelement_head_ac_map, Nothing, connectionStringName, 0)
        End Sub


        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, ByRef OrgElement_Head_Ac_MapId As Integer)
            ' The caller's variable is passed on ByRef, so after the call it holds the identity
            ' value the database assigned to the new row.
            Insert(g_orgelement_head_ac_map, Nothing, String.Empty, OrgElement_Head_Ac_MapId)
        End Sub


        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, ByVal connectionStringName As String, ByRef OrgElement_Head_Ac_MapId As Integer)
            Insert(g_orgelement_head_ac_map, Nothing, connectionStringName, OrgElement_Head_Ac_MapId)
        End Sub


        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction, ByRef OrgElement_Head_Ac_MapId As Integer)
            ' With a transaction, the insert runs inside that transaction. The connection is left
            ' open so the caller can commit or roll back.
            Insert(g_orgelement_head_ac_map, transaction, String.Empty, OrgElement_Head_Ac_MapId)
        End Sub


        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction, ByVal connectionStringName As String)
            ' Combines a transaction and a named connection, but passes a literal 0 for the id, so
            ' the new key is not returned to the caller.
            Insert(g_orgelement_head_ac_map, transaction, connectionStringName, 0)
        End Sub

        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction)
            Insert(g_orgelement_head_ac_map, transaction, String.Empty, 0)
        End Sub


        '/// <summary>
        '/// Inserts a record into the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Sub Insert(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction, ByVal connectionStringName As String, ByRef OrgElement_Head_Ac_MapId As Integer)
            ' Builds one parameterized insert of the seven data columns, then "select
            ' scope_identity()". It runs this as a scalar query and writes the new key into
            ' OrgElement_Head_Ac_MapId. The key column is not in the insert list, so the database
            ' must generate it.
            Dim db As Database
            ' A null name and an empty name both select the configured default connection string
            ' from ConfigManager.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim insertCommand As New StringBuilder
            insertCommand.Append("insert into G_OrgElement_Head_Ac_Map(")
            insertCommand.Append("[OrgElementId], [AccountHeadId], [AccountId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            insertCommand.Append(") values( ")
            ' Parameter names come from BuildParameterName, so the placeholder prefix matches the
            ' provider. The same calls are repeated when the parameters are added, and both must
            ' yield identical names for the values to bind.
            insertCommand.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
            insertCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            insertCommand.Append(")")
            ' scope_identity returns the identity created in the current scope, so identities made
            ' by triggers on the table do not leak into the result.
            insertCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(insertCommand.ToString())

            ' One variable is reused for every column. Each branch overwrites it just before its
            ' AddInParameter call, so each assignment and its add must stay paired.
            Dim val As Object = Nothing
            ' A nullable property that is Nothing becomes DBNull.Value, so the column is inserted
            ' as SQL NULL.
            If g_orgelement_head_ac_map.OrgElementId IsNot Nothing Then
                val = g_orgelement_head_ac_map.OrgElementId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, val)
            If g_orgelement_head_ac_map.AccountHeadId IsNot Nothing Then
                val = g_orgelement_head_ac_map.AccountHeadId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, val)
            If g_orgelement_head_ac_map.AccountId IsNot Nothing Then
                val = g_orgelement_head_ac_map.AccountId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, val)
            If g_orgelement_head_ac_map.CreatedBy IsNot Nothing Then
                val = g_orgelement_head_ac_map.CreatedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
            ' For dates, DateTime.MinValue also counts as empty: a CreatedOn of Nothing or
            ' MinValue both insert NULL. Any other date is sent as is. Integer columns have no
            ' such marker here, so Integer.MinValue is inserted as an ordinary number.
            If g_orgelement_head_ac_map.CreatedOn IsNot Nothing AndAlso g_orgelement_head_ac_map.CreatedOn.Value <> DateTime.MinValue Then
                val = g_orgelement_head_ac_map.CreatedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
            If g_orgelement_head_ac_map.LastModifyBy IsNot Nothing Then
                val = g_orgelement_head_ac_map.LastModifyBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, val)
            If g_orgelement_head_ac_map.LastModifiedOn IsNot Nothing AndAlso g_orgelement_head_ac_map.LastModifiedOn.Value <> DateTime.MinValue Then
                val = g_orgelement_head_ac_map.LastModifiedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first row, which is the
                    ' scope_identity value. CInt converts it to Integer; for example, a returned
                    ' 42 sets the caller's id to 42.
                    OrgElement_Head_Ac_MapId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    OrgElement_Head_Ac_MapId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when no transaction was supplied. With a
                ' transaction, the caller owns the connection, and it must stay open until commit
                ' or rollback.
                If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub


        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(ByVal g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map) As Integer

            ' With no criteria, the update targets the row whose key equals the entity's
            ' OrgElement_Head_Ac_MapId.
            Return Update(g_orgelement_head_ac_map, Nothing, Nothing, String.Empty)
        End Function


        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction) As Integer

            Return Update(g_orgelement_head_ac_map, Nothing, transaction, String.Empty)
        End Function


        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Despite the connection name and transaction, the criteria stays Nothing, so this
            ' overload always updates by key.
            Return Update(g_orgelement_head_ac_map, Nothing, transaction, connectionStringName)
        End Function

        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, criteria As String) As Integer

            ' The criteria text replaces the key condition entirely, so every row matching it
            ' receives the same SET values.
            Return Update(g_orgelement_head_ac_map, criteria, Nothing, String.Empty)
        End Function


        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(g_orgelement_head_ac_map, criteria, Nothing, connectionStringName)
        End Function


        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, criteria As String, transaction As DbTransaction) As Integer

            Return Update(g_orgelement_head_ac_map, criteria, transaction, String.Empty)
        End Function


        '/// <summary>
        '/// Updates a record in the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Update(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, criteria As String, transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Writes only the properties that are not Nothing, so a partly filled entity updates
            ' just those columns. It returns the affected row count, or 0 without touching the
            ' database when no property is set. Example: with AccountId = 5 and LastModifiedOn set
            ' and no criteria, SQL Server gets "update G_OrgElement_Head_Ac_Map set AccountId =
            ' @AccountId, LastModifiedOn = @LastModifiedOn  where OrgElement_Head_Ac_MapId =
            ' @OrgElement_Head_Ac_MapId".
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            ' The SET list is built first, and the "update ... set " prefix is inserted at
            ' position 0 afterwards. This lets the emptiness checks below see only assignments.
            Dim updateCommand As New StringBuilder

            If g_orgelement_head_ac_map.OrgElementId IsNot Nothing Then
                ' A comma is added only when an earlier assignment is already present. Whatever
                ' subset of properties is set, the list never starts with a separator.
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If g_orgelement_head_ac_map.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If g_orgelement_head_ac_map.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If g_orgelement_head_ac_map.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ' Unlike Insert, the clause is added for any non-null date; a DateTime.MinValue is
            ' turned into NULL when the parameter is bound below.
            If g_orgelement_head_ac_map.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_orgelement_head_ac_map.LastModifyBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If

            If g_orgelement_head_ac_map.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
                End If
                updateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' This returns before any WHERE clause is appended, so criteria on their own, with no
            ' set properties, never cause an update.
            If updateCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                updateCommand.AppendFormat("  where  OrgElement_Head_Ac_MapId = {0}", db.BuildParameterName("OrgElement_Head_Ac_MapId"))
            Else
                ' The criteria is appended as SQL text after " where ". It must be a complete
                ' condition in the database's syntax, and it cannot refer to parameters, because
                ' none are added for it.
                updateCommand.AppendFormat(" where {0}", criteria)
            End If

            updateCommand.Insert(0, "update G_OrgElement_Head_Ac_Map set ")

            dbCommand = db.GetSqlStringCommand(updateCommand.ToString())

            ' These blocks test the same Nothing conditions as the SET-list blocks above, so every
            ' placeholder in the text gets exactly one parameter.
            If g_orgelement_head_ac_map.OrgElementId IsNot Nothing Then
                ' Integer.MinValue marks "set to NULL": a property holding it writes NULL. A
                ' property that is Nothing leaves its column untouched.
                If g_orgelement_head_ac_map.OrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_orgelement_head_ac_map.OrgElementId)
                End If
            End If

            If g_orgelement_head_ac_map.AccountHeadId IsNot Nothing Then
                If g_orgelement_head_ac_map.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_orgelement_head_ac_map.AccountHeadId)
                End If
            End If

            If g_orgelement_head_ac_map.AccountId IsNot Nothing Then
                If g_orgelement_head_ac_map.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, g_orgelement_head_ac_map.AccountId)
                End If
            End If

            If g_orgelement_head_ac_map.CreatedBy IsNot Nothing Then
                If g_orgelement_head_ac_map.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_orgelement_head_ac_map.CreatedBy)
                End If
            End If

            ' DateTime.MinValue plays the same role for dates and clears the column to NULL.
            If g_orgelement_head_ac_map.CreatedOn IsNot Nothing Then
                If g_orgelement_head_ac_map.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_orgelement_head_ac_map.CreatedOn)
                End If
            End If

            If g_orgelement_head_ac_map.LastModifyBy IsNot Nothing Then
                If g_orgelement_head_ac_map.LastModifyBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, g_orgelement_head_ac_map.LastModifyBy)
                End If
            End If

            If g_orgelement_head_ac_map.LastModifiedOn IsNot Nothing Then
                If g_orgelement_head_ac_map.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_orgelement_head_ac_map.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only when the key condition was written into the WHERE
            ' clause, mirroring the choice made above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElement_Head_Ac_MapId"), DbType.Int32, g_orgelement_head_ac_map.OrgElement_Head_Ac_MapId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows affected, which becomes the
                    ' method's result; 0 means no row matched.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        '/// <summary>
        '/// Deletes a record from the G_OrgElement_Head_Ac_Map table by its primary key.
        '/// </summary>
        Public Shared Function Delete(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map) As Integer

            ' For a delete by key, the entity must not be Nothing, because its
            ' OrgElement_Head_Ac_MapId is read for the parameter.
            Return Delete(g_orgelement_head_ac_map, Nothing, Nothing, String.Empty)
        End Function

        '/// <summary>
        '/// Deletes a record from the G_OrgElement_Head_Ac_Map table by its primary key.
        '/// </summary>
        Public Shared Function Delete(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction) As Integer

            Return Delete(g_orgelement_head_ac_map, Nothing, transaction, String.Empty)
        End Function

        '/// <summary>
        '/// Deletes a record from the G_OrgElement_Head_Ac_Map table by its primary key.
        '/// </summary>
        Public Shared Function Delete(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(g_orgelement_head_ac_map, Nothing, transaction, connectionStringName)
        End Function


        '/// <summary>
        '/// Deletes the records of the G_OrgElement_Head_Ac_Map table that match the criteria.
        '/// </summary>
        Public Shared Function Delete(criteria As String) As Integer

            ' A delete by criteria passes no entity. The criteria must then be non-empty, because
            ' the key path would read the key from a Nothing entity.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        '/// <summary>
        '/// Deletes the records of the G_OrgElement_Head_Ac_Map table that match the criteria.
        '/// </summary>
        Public Shared Function Delete(criteria As String, ByVal connectionStringName As String) As Integer

            ' The criteria is combined with a named connection; the entity is Nothing and no
            ' transaction is used.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        '/// <summary>
        '/// Deletes the records of the G_OrgElement_Head_Ac_Map table that match the criteria.
        '/// </summary>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        '/// <summary>
        '/// Deletes records from the G_OrgElement_Head_Ac_Map table by primary key or by criteria.
        '/// </summary>
        Public Shared Function Delete(g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map, criteria As String, transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' With empty criteria, deletes the single row matching the entity's key. Otherwise it
            ' deletes every row matching the criteria text. It returns the number of rows removed.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim deleteCommand As New StringBuilder
            ' The text has no placeholders, so AppendFormat simply appends it.
            deleteCommand.AppendFormat("delete from G_OrgElement_Head_Ac_Map")


            If String.IsNullOrEmpty(criteria) Then
                deleteCommand.AppendFormat(" where OrgElement_Head_Ac_MapId =  {0}", db.BuildParameterName("OrgElement_Head_Ac_MapId"))
            Else
                ' With criteria, the statement contains no placeholder, so no parameter is added
                ' below. For example, criteria "AccountId = 7" deletes every mapping for that
                ' account.
                deleteCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(deleteCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' The key is read only on the key path, which is why the entity may be Nothing
                ' when criteria are given.
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElement_Head_Ac_MapId"), DbType.Int32, g_orgelement_head_ac_map.OrgElement_Head_Ac_MapId)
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
                If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        '/// <summary>
        '/// Retrieves the records of the G_OrgElement_Head_Ac_Map table that match the criteria.
        '/// </summary>
        Public Shared Function Retrieve(criteria As String, ByVal connectionStringName As String) As List(Of G_OrgElement_Head_Ac_Map)
            ' Selects every column, so BuildList finds each name it reads. An empty or null
            ' criteria returns the whole table.
            Dim query As String = "select * from G_OrgElement_Head_Ac_Map"
            If Not String.IsNullOrEmpty(criteria) Then
                query += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                ' BuildList reads the reader to the end before the Finally block closes it, so the
                ' returned list holds no open reader.
                dataReader = db.ExecuteReader(CommandType.Text, query)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader here also covers the exception path. The check skips a reader
                ' that was never created or is already closed.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        '/// <summary>
        '/// Retrieves all records of the G_OrgElement_Head_Ac_Map table.
        '/// </summary>
        Public Shared Function Retrieve() As List(Of G_OrgElement_Head_Ac_Map)
            ' Empty criteria and an empty connection name mean every row, read through the default
            ' connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        '/// <summary>
        '/// Retrieves the records of the G_OrgElement_Head_Ac_Map table that match the criteria.
        '/// </summary>
        Public Shared Function Retrieve(criteria As String) As List(Of G_OrgElement_Head_Ac_Map)
            Return Retrieve(criteria, String.Empty)
        End Function


        '/// <summary>
        '/// Retrieves a record from the G_OrgElement_Head_Ac_Map table by its primary key.
        '/// </summary>
        Public Shared Function RetrieveByKey(ByVal orgelement_head_ac_mapid As Integer, ByVal connectionStringName As String) As G_OrgElement_Head_Ac_Map
            ' The key is an Integer formatted into the text, so the criteria is always a plain
            ' numeric comparison, for example "OrgElement_Head_Ac_MapId = 12".
            Dim criteria As String = String.Format("OrgElement_Head_Ac_MapId = {0}", orgelement_head_ac_mapid)
            Dim g_orgelement_head_ac_maps As List(Of G_OrgElement_Head_Ac_Map) = Retrieve(criteria, connectionStringName)
            ' When no row matches, this returns Nothing rather than throwing. If several rows
            ' matched, only the first would be returned.
            If g_orgelement_head_ac_maps.Count = 0 Then
                Return Nothing
            End If

            Return g_orgelement_head_ac_maps(0)
        End Function

        '/// <summary>
        '/// Retrieves a record from the G_OrgElement_Head_Ac_Map table by its primary key.
        '/// </summary>
        Public Shared Function RetrieveByKey(ByVal orgelement_head_ac_mapid As Integer) As G_OrgElement_Head_Ac_Map

            ' Uses the default connection by passing an empty connection name.
            Return RetrieveByKey(orgelement_head_ac_mapid, String.Empty)
        End Function

        '/// <summary>
        '/// Builds a G_OrgElement_Head_Ac_Map list from a DataReader.
        '/// </summary>
        Private Shared Function BuildList(dataReader As IDataReader) As List(Of G_OrgElement_Head_Ac_Map)
            ' Maps each row into a new entity by column name. A column holding DBNull leaves the
            ' matching property at its default, so nullable properties stay Nothing. An empty
            ' result gives an empty list, not Nothing.
            Dim returnList As New List(Of G_OrgElement_Head_Ac_Map)
            While dataReader.Read()
                Dim g_orgelement_head_ac_map As New G_OrgElement_Head_Ac_Map

                If Not IsDBNull(dataReader("OrgElement_Head_Ac_MapId")) Then
                    ' CInt converts the numeric value the provider returns to Integer; CDate does
                    ' the same for the two date columns.
                    g_orgelement_head_ac_map.OrgElement_Head_Ac_MapId = CInt(dataReader("OrgElement_Head_Ac_MapId"))
                End If

                If Not IsDBNull(dataReader("OrgElementId")) Then
                    g_orgelement_head_ac_map.OrgElementId = CInt(dataReader("OrgElementId"))
                End If

                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    g_orgelement_head_ac_map.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If

                If Not IsDBNull(dataReader("AccountId")) Then
                    g_orgelement_head_ac_map.AccountId = CInt(dataReader("AccountId"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_orgelement_head_ac_map.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_orgelement_head_ac_map.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    g_orgelement_head_ac_map.LastModifyBy = CInt(dataReader("LastModifyBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_orgelement_head_ac_map.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                returnList.Add(g_orgelement_head_ac_map)
            End While

            Return returnList
        End Function

        ''' <summary>
        ''' Copies DataTable rows into entities by reflection, matching each public property to the
        ''' column with the same name. Every property needs such a column, or the DataRow lookup
        ''' throws. For a table with no rows it returns Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of G_OrgElement_Head_Ac_Map)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim g_orgelement_head_ac_maps As List(Of G_OrgElement_Head_Ac_Map) = New List(Of G_OrgElement_Head_Ac_Map)
            Dim g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map = New G_OrgElement_Head_Ac_Map()
            ' The property list is read once from a throwaway instance and reused for every row.
            ' The loop creates a fresh entity for each row.
            Dim pi As Reflection.PropertyInfo() = g_orgelement_head_ac_map.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                g_orgelement_head_ac_map = New G_OrgElement_Head_Ac_Map()
                For Each prop As Reflection.PropertyInfo In pi
                    ' DBNull becomes Nothing. Other values are assigned as stored, so each
                    ' column's type must be assignable to its property type, for example an Int32
                    ' column to an Integer? property.
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(g_orgelement_head_ac_map, Nothing, Nothing)
                    Else
                        prop.SetValue(g_orgelement_head_ac_map, dr(prop.Name), Nothing)
                    End If
                Next
                g_orgelement_head_ac_maps.Add(g_orgelement_head_ac_map)
            Next
            Return g_orgelement_head_ac_maps
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per entity, the
        ''' inverse of ToListOfObjects. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(g_orgelement_head_ac_mapList As List(Of G_OrgElement_Head_Ac_Map)) As DataTable
            If g_orgelement_head_ac_mapList.Count = 0 Then
                Return Nothing
            End If
            ' The schema is taken from the first element's runtime type and applied to all
            ' elements.
            Dim pi As Reflection.PropertyInfo() = g_orgelement_head_ac_mapList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            For i As Integer = 0 To pi.Length - 1
                Dim prop As Reflection.PropertyInfo = pi(i)
                ' A DataColumn cannot hold a Nullable type, so generic property types are
                ' unwrapped to their type argument. For Nullable(Of Integer), ToString gives
                ' "System.Nullable`1[System.Int32]". The text from "[" on is "[System.Int32]", and
                ' removing the brackets leaves "System.Int32". Type.GetType resolves that name
                ' case-insensitively and returns Nothing instead of throwing if it fails.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next
            For i As Integer = 0 To g_orgelement_head_ac_mapList.Count - 1
                Dim g_orgelement_head_ac_map As G_OrgElement_Head_Ac_Map = g_orgelement_head_ac_mapList(i)
                Dim dr As DataRow = dt.NewRow()
                For Each prop As Reflection.PropertyInfo In pi
                    ' Nothing becomes DBNull.Value, the value a DataRow uses for a missing field.
                    If prop.GetValue(g_orgelement_head_ac_map, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(g_orgelement_head_ac_map, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            Return dt
        End Function
    End Class
End Namespace
