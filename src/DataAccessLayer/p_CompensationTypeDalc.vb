#Region "References "
#Region "References "

Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region
#End Region

Namespace DataAccessLayer

     ''' <summary>
     ''' Data access for the p_CompensationType table: inserting, updating, deleting and reading
     ''' rows as p_CompensationType objects, plus converting between lists of them and DataTables.
     ''' Every overload of Insert, Update, Delete and Retrieve fills in defaults and forwards to one
     ''' full overload, which picks a Database from the given connection string name or from
     ''' ConfigManager.ConnectionStringName when none is given. SQL text is built with
     ''' StringBuilder, and values are bound as provider-named parameters created by
     ''' Database.BuildParameterName. When a DbTransaction is passed, commands run on it and the
     ''' caller's connection is left open; otherwise the command's own connection is closed in
     ''' Finally. Reads go through BuildList, which maps reader columns by name onto the object's
     ''' properties.
     ''' </summary>
     Public Class p_CompensationTypeDalc

#Region "Default Insert Method"
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType)

            ' Passes 0 by value for the identity, so the new CompensationTypeId is generated but
            ' not returned to this caller; the configured default connection is used because the
            ' name is empty.
            Insert(p_compensationtype, Nothing, [String].Empty, 0)

        End Sub
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, connectionStringName As String)

            ' Same as the one-argument form but against a named connection string; the new
            ' identity is discarded.
            Insert(p_compensationtype, Nothing, connectionStringName, 0)

        End Sub
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, ByRef CompensationTypeId As Int32)

            ' The ByRef CompensationTypeId is passed straight through, so after this call the
            ' caller's variable holds the identity that scope_identity() returned.
            Insert(p_compensationtype, Nothing, [String].Empty, CompensationTypeId)

        End Sub
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, connectionStringName As String, ByRef CompensationTypeId As Int32)

            Insert(p_compensationtype, Nothing, connectionStringName, CompensationTypeId)

        End Sub
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, transaction As System.Data.Common.DbTransaction, ByRef CompensationTypeId As Int32)

            ' Runs inside the caller's transaction on the default connection and hands the new
            ' identity back through CompensationTypeId.
            Insert(p_compensationtype, transaction, [String].Empty, CompensationTypeId)

        End Sub
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, transaction As System.Data.Common.DbTransaction, connectionStringName As String)

            ' Transactional insert with a named connection; the literal 0 means the generated
            ' identity is not reported back.
            Insert(p_compensationtype, transaction, connectionStringName, 0)

        End Sub
        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, transaction As System.Data.Common.DbTransaction)

            ' Transactional insert on the default connection; the generated identity is dropped.
            Insert(p_compensationtype, transaction, [String].Empty, 0)

        End Sub

        ''' <summary>
        ''' Insert a new row into the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Sub Insert(p_compensationtype As p_CompensationType, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef CompensationTypeId As Int32)

            ' An empty or Nothing connectionStringName falls back to
            ' ConfigManager.ConnectionStringName; the same selection rule opens every full
            ' overload in this class.
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' Inserts every column except CompensationTypeId, which the table generates, so the
            ' column list and the values list below must stay in the same order.
            sqlCommand.Append("insert into p_CompensationType(")
            sqlCommand.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName applies the provider's prefix, for example "Code" becomes "@Code"
            ' on SQL Server, and the same call is reused when adding the parameter so the names
            ' match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")

            ' Appending scope_identity() makes the batch return the identity created by this
            ' insert, which ExecuteScalar reads below; the SQL Server built-in is assumed by this
            ' text.
            sqlCommand.Append(" select scope_identity()")

            ' The resulting text reads like "insert into p_CompensationType([Code], ...) values(
            ' @Code, @Name, ...) select scope_identity()".
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            Dim dbParam As Object
            ' A Nothing string is sent as DBNull so the column gets NULL; an empty string is
            ' stored as an empty string, not NULL.
            If Not p_compensationtype.Code Is Nothing Then
                dbParam = p_compensationtype.Code
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, dbParam)

            If Not p_compensationtype.Name Is Nothing Then
                dbParam = p_compensationtype.Name
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, dbParam)

            If Not p_compensationtype.Remarks Is Nothing Then
                dbParam = p_compensationtype.Remarks
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, dbParam)

            ' For the integer columns only a missing value becomes NULL; Int32.MinValue is
            ' inserted as an ordinary number here, unlike in Update.
            If p_compensationtype.Status.HasValue Then
                dbParam = p_compensationtype.Status
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, dbParam)

            If p_compensationtype.CreatedBy.HasValue Then
                dbParam = p_compensationtype.CreatedBy
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParam)

            ' Dates treat both a missing value and DateTime.MinValue as "no date" and insert NULL.
            If p_compensationtype.CreatedOn.HasValue AndAlso p_compensationtype.CreatedOn.Value <> DateTime.MinValue Then
                dbParam = p_compensationtype.CreatedOn
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam)

            If p_compensationtype.LastModifiedBy.HasValue Then
                dbParam = p_compensationtype.LastModifiedBy
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParam)

            If p_compensationtype.LastModifiedOn.HasValue AndAlso p_compensationtype.LastModifiedOn.Value <> DateTime.MinValue Then
                dbParam = p_compensationtype.LastModifiedOn
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam)

            ' ExecuteScalar returns the scope_identity() value, which CInt converts into the
            ' caller's CompensationTypeId.
            Try

                ' Without a transaction the Database opens its own connection; with one, the
                ' command joins the caller's connection and transaction.
                If transaction Is Nothing Then
                    CompensationTypeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CompensationTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed, because the
                ' caller's transaction still needs its connection open to commit or roll back.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Default Update Method"
        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType) As Integer
            Dim rowsAffected As Integer = 0
            ' No transaction, empty connection name; this lands in the overload below it, which in
            ' turn updates by CompensationTypeId.
            rowsAffected = Update(p_compensationtype, DirectCast(Nothing, DbTransaction), [String].Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType, transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = 0
            ' The DirectCast to String picks the full overload with criteria Nothing, so the row
            ' is matched on p_compensationtype.CompensationTypeId.
            rowsAffected = Update(p_compensationtype, DirectCast(Nothing, [String]), transaction, [String].Empty)
            Return rowsAffected
        End Function
        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = 0
            ' Same key-based update but against a named connection string.
            rowsAffected = Update(p_compensationtype, DirectCast(Nothing, [String]), transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="criteria">The criteria condition of update query.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType, criteria As String) As Integer
            Dim rowsAffected As Integer = 0
            ' With non-empty criteria the WHERE clause is the caller's text and CompensationTypeId
            ' is ignored; an empty criteria still updates by key.
            rowsAffected = Update(p_compensationtype, criteria, DirectCast(Nothing, DbTransaction), [String].Empty)
            Return rowsAffected
        End Function
        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="criteria">The criteria condition of update query.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType, criteria As String, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = 0
            ' Criteria-based update on a named connection without a transaction.
            rowsAffected = Update(p_compensationtype, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="criteria">The criteria condition of update query.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType, criteria As String, transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = 0
            ' Criteria-based update in the caller's transaction on the default connection.
            rowsAffected = Update(p_compensationtype, criteria, transaction, [String].Empty)
            Return rowsAffected
        End Function
        ''' <summary>
        ''' Update an existing row in the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="criteria">The criteria condition of update query.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Update(p_compensationtype As p_CompensationType, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The SET list is built only from properties that have a value, so a property left as
            ' Nothing keeps its current column value; string columns therefore cannot be set to
            ' NULL through this method.
            Dim sql As New StringBuilder()

            If Not p_compensationtype.Code Is Nothing Then
                ' A comma is added only once something is already in the builder, so the first
                ' assignment has no leading separator.
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If
            If Not p_compensationtype.Name Is Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If Not p_compensationtype.Remarks Is Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If p_compensationtype.Status.HasValue Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If p_compensationtype.CreatedBy.HasValue Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, CreatedOn is included even when it equals DateTime.MinValue; the
            ' parameter section below turns that sentinel into NULL.
            If p_compensationtype.CreatedOn.HasValue Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_compensationtype.LastModifiedBy.HasValue Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_compensationtype.LastModifiedOn.HasValue Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' When no property is set there is nothing to update, so no command is run and 0 rows
            ' are reported.
            If sql.Length = 0 Then
                Return 0
            End If

            ' Example with only Name and Status set and no criteria: "Name = @Name, Status =
            ' @Status  where  CompensationTypeId = @CompensationTypeId".
            If [String].IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  CompensationTypeId = {0}", db.BuildParameterName("CompensationTypeId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set " prefix is inserted at position 0 last, after the SET list and
            ' WHERE clause are complete, so the emptiness checks above only ever saw assignments.
            sql.Insert(0, "update p_CompensationType set ")

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

            ' Parameters are added under exactly the same conditions as the SET entries above, so
            ' each placeholder in the text has one matching parameter and no extra ones exist.
            If Not p_compensationtype.Code Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_compensationtype.Code)
            End If
            If Not p_compensationtype.Name Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_compensationtype.Name)
            End If
            If Not p_compensationtype.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_compensationtype.Remarks)
            End If
            If p_compensationtype.Status.HasValue Then
                ' Int32.MinValue acts as a sentinel meaning "set this column to NULL", since a
                ' Nothing value already means "leave unchanged".
                If p_compensationtype.Status.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_compensationtype.Status)
                End If
            End If
            If p_compensationtype.CreatedBy.HasValue Then
                If p_compensationtype.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_compensationtype.CreatedBy)
                End If
            End If
            ' DateTime.MinValue is the matching sentinel for the date columns: the column is
            ' included in SET and written as NULL.
            If p_compensationtype.CreatedOn.HasValue Then
                If p_compensationtype.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_compensationtype.CreatedOn)
                End If
            End If
            If p_compensationtype.LastModifiedBy.HasValue Then
                If p_compensationtype.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_compensationtype.LastModifiedBy)
                End If
            End If
            If p_compensationtype.LastModifiedOn.HasValue Then
                If p_compensationtype.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_compensationtype.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only when the key-based WHERE clause was used; caller
            ' criteria carry their own values in the text.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CompensationTypeId"), DbType.Int32, p_compensationtype.CompensationTypeId)
            End If
            Dim rowsAffected As Integer = 0
            Try

                ' ExecuteNonQuery returns the number of rows the update matched, which is 0 when
                ' no row has that key or satisfies the criteria.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this method opened itself is closed; a
                ' transaction's connection belongs to the caller.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            ' Callers can check for 0 to detect that no row was matched.
            Return rowsAffected
        End Function


#End Region

#Region "Default Delete Method"
        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        Public Shared Function Delete(p_compensationtype As p_CompensationType) As Integer
            Dim rowsAffected As Integer = 0
            ' Key-based delete on the default connection without a transaction; only
            ' CompensationTypeId of the entity is read.
            rowsAffected = Delete(p_compensationtype, DirectCast(Nothing, DbTransaction), [String].Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Delete(p_compensationtype As p_CompensationType, transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = 0
            ' DirectCast to String selects the full overload with criteria Nothing, so the row is
            ' deleted by the entity's CompensationTypeId inside the transaction.
            rowsAffected = Delete(p_compensationtype, DirectCast(Nothing, [String]), transaction, [String].Empty)
            Return rowsAffected
        End Function
        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Delete(p_compensationtype As p_CompensationType, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = 0
            ' Key-based delete in a transaction against a named connection string.
            rowsAffected = Delete(p_compensationtype, DirectCast(Nothing, [String]), transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="criteria">The criteria condition of delete query.</param>
        Public Shared Function Delete(criteria As String) As Integer
            Dim rowsAffected As Integer = 0
            ' The entity is Nothing here, so criteria must be non-empty: with empty criteria the
            ' full overload reads CompensationTypeId from that Nothing entity.
            rowsAffected = Delete(DirectCast(Nothing, p_CompensationType), criteria, DirectCast(Nothing, DbTransaction), [String].Empty)
            Return rowsAffected
        End Function
        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="criteria">The criteria condition of delete query.</param>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = 0
            ' Criteria-based delete on a named connection; the same non-empty criteria requirement
            ' applies because no entity is given.
            rowsAffected = Delete(DirectCast(Nothing, p_CompensationType), criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="criteria">The criteria condition of delete query.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = 0
            ' Criteria-based delete inside the caller's transaction; the entity is Nothing, so
            ' criteria must not be empty.
            rowsAffected = Delete(DirectCast(Nothing, p_CompensationType), criteria, transaction, [String].Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Delete a row from the p_CompensationType table.
        ''' </summary>
        ''' <param name="p_compensationtype">The p_compensationtype.</param>
        ''' <param name="criteria">The criteria condition of delete query.</param>
        ''' <param name="transaction">The DbTransaction object.</param>
        Public Shared Function Delete(p_compensationtype As p_CompensationType, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            ' Connection selection follows the same rule as Insert and Update: an empty name means
            ' the configured default.
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As New StringBuilder()

            sqlCommand.AppendFormat("delete from p_CompensationType")

            ' Either one row by key, e.g. "delete from p_CompensationType where CompensationTypeId
            ' =  @CompensationTypeId", or every row matching the caller's condition text.
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where CompensationTypeId =  {0}", db.BuildParameterName("CompensationTypeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            Dim dbCommand As DbCommand

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' The key parameter exists only for the key-based form, mirroring the WHERE choice
            ' above.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CompensationTypeId"), DbType.Int32, p_compensationtype.CompensationTypeId)
            End If
            Dim rowsAffected As Integer = 0
            Try

                ' The returned count tells the caller how many rows were removed, which can be
                ' more than one with criteria or 0 when nothing matched.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally

                ' The connection is left open when the caller's transaction is in use so the
                ' caller can still commit or roll back.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try

            ' Returned as reported by ExecuteNonQuery for the delete statement.
            Return rowsAffected
        End Function
#End Region

#Region "Default Select Method"

        ''' <summary>
        ''' Retrieve rows from the p_CompensationType table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_CompensationType)

            ' Empty criteria means no WHERE clause, so every row of the table is returned.
            Dim p_compensationtypeList As List(Of p_CompensationType) = Retrieve([String].Empty, [String].Empty)

            Return p_compensationtypeList
        End Function

        ''' <summary>
        ''' Retrieve rows from the p_CompensationType table.
        ''' </summary>
        ''' <param name="criteria">The criteria condition of select query.</param>
        Public Shared Function Retrieve(criteria As String) As List(Of p_CompensationType)

            ' Filtered read on the default connection; criteria is raw SQL condition text without
            ' the "where" keyword.
            Dim p_compensationtypeList As List(Of p_CompensationType) = Retrieve(criteria, [String].Empty)

            Return p_compensationtypeList
        End Function
        ''' <summary>
        ''' Retrieve rows from the p_CompensationType table.
        ''' </summary>
        ''' <param name="criteria">The criteria condition of select query.</param>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_CompensationType)

            ' select * is used, and BuildList reads columns by name, so the table must expose
            ' every column BuildList asks for.
            Dim sqlQuery As String = "select * from p_CompensationType"

            Dim db As Database

            ' The criteria text is appended as given, e.g. "Status = 1" yields "select * from
            ' p_CompensationType where Status = 1".
            If Not [String].IsNullOrEmpty(criteria) Then
                sqlQuery += " where " & criteria
            End If

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Dim p_compensationtypeList As List(Of p_CompensationType)
            Try

                ' ExecuteReader with CommandType.Text runs the query as plain SQL text, and the
                ' result is cast to DbDataReader so BuildList can read it.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

                ' The whole result is read into memory before returning, so the reader is no
                ' longer needed once BuildList finishes.
                p_compensationtypeList = BuildList(dataReader)
                Return p_compensationtypeList
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed in Finally whether BuildList succeeded or threw; the check
                ' guards against a failure before the reader was created.
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieve a row from the p_CompensationType table by its key.
        ''' </summary>
        ''' <param name="compensationtypeId">The compensationtype identifier.</param>
        ''' <returns>The matching p_compensationtype, or Nothing.</returns>
        Public Shared Function RetrieveByKey(compensationtypeId As Int32) As p_CompensationType
            ' Key lookup on the default connection; see the overload below for how the row is
            ' found.
            Return RetrieveByKey(compensationtypeId, [String].Empty)
        End Function

        ''' <summary>
        ''' Builds the criteria text from the integer key, e.g. 7 gives "CompensationTypeId = 7",
        ''' runs Retrieve with it, and returns the first match or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(compensationtypeid As Int32, connectionStringName As String) As p_CompensationType
            Dim p_compensationtypeList As List(Of p_CompensationType) = Retrieve(String.Format("CompensationTypeId = {0}", compensationtypeid), connectionStringName)

            ' An empty list means the key is not in the table, which callers see as Nothing rather
            ' than an exception.
            If p_compensationtypeList.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row is returned; with CompensationTypeId as the key at most one row
            ' is expected.
            Return p_compensationtypeList(0)
        End Function
        ''' <summary>
        ''' Turns each reader row into a new p_CompensationType, reading columns by name; a column
        ''' missing from the result set makes the indexer throw, and a NULL column leaves the
        ''' property at its default (Nothing for strings and nullable values).
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of p_CompensationType)

            Dim p_compensationtypeList As New List(Of p_CompensationType)()
            ' Read advances one row per pass and returns False after the last row, so an empty
            ' result yields an empty list, not Nothing.
            While dataReader.Read()
                Dim p_compensationtype As New p_CompensationType()
                ' Each column is checked for DBNull first because CInt, CStr and CDate cannot
                ' convert DBNull.
                If Not IsDBNull(dataReader("CompensationTypeId")) Then
                    p_compensationtype.CompensationTypeId = _
                    CInt(dataReader("CompensationTypeId"))
                End If
                If Not IsDBNull(dataReader("Code")) Then
                    p_compensationtype.Code = CStr(dataReader("Code"))
                End If
                If Not IsDBNull(dataReader("Name")) Then
                    p_compensationtype.Name = CStr(dataReader("Name"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_compensationtype.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("Status")) Then
                    p_compensationtype.Status = _
                    CInt(dataReader("Status"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_compensationtype.CreatedBy = _
                    CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_compensationtype.CreatedOn = _
                    CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_compensationtype.LastModifiedBy = _
                    CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_compensationtype.LastModifiedOn = _
                    CDate(dataReader("LastModifiedOn"))
                End If

                ' Rows are added in the order the reader returns them; no ordering is requested by
                ' the query.
                p_compensationtypeList.Add(p_compensationtype)
            End While

            Return p_compensationtypeList
        End Function

        ''' <summary>
        ''' Maps each DataRow onto a new p_CompensationType by matching every public property name
        ''' to a column of the same name; returns Nothing, not an empty list, when the table has no
        ''' rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CompensationType)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim p_compensationtypeList As List(Of p_CompensationType) = New List(Of p_CompensationType)()
            ' This first instance only supplies the property list through GetType; each row gets
            ' its own fresh object inside the loop.
            Dim p_compensationtype As p_CompensationType = New p_CompensationType()
            Dim propInfoList As PropertyInfo() = p_compensationtype.[GetType]().GetProperties()

            For Each dr As DataRow In dt.Rows
                p_compensationtype = New p_CompensationType()

                ' Every public property must have a same-named column in dt, otherwise dr(pi.Name)
                ' throws; extra columns in the table are ignored.
                For Each pi As PropertyInfo In propInfoList

                    ' DBNull becomes Nothing, which leaves a nullable property empty and a string
                    ' property Nothing.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(p_compensationtype, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as is with no conversion, so each column's
                        ' type must be assignable to its property's type.
                        pi.SetValue(p_compensationtype, dr(pi.Name), Nothing)
                    End If
                Next

                p_compensationtypeList.Add(p_compensationtype)
            Next

            p_compensationtype = Nothing
            propInfoList = Nothing
            Return p_compensationtypeList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per list item; an
        ''' empty list yields Nothing instead of an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(p_compensationtypeList As List(Of p_CompensationType)) As DataTable

            If p_compensationtypeList.Count = 0 Then
                Return Nothing
            End If

            ' Column names and types come from the runtime type of the first item, and every later
            ' item is read with the same PropertyInfo list.
            Dim propInfoList As PropertyInfo() = p_compensationtypeList(0).[GetType]().GetProperties()
            Dim dataTb As DataTable = New DataTable()
            Dim dataCol As DataColumn
            Dim dr As DataRow

            For index As Integer = 0 To propInfoList.Length - 1
                Dim pi As PropertyInfo = propInfoList(index)

                ' Generic property types such as Nullable(Of Int32) cannot be used directly as
                ' DataColumn types, so the inner type name is extracted from the type's string
                ' form.
                If pi.PropertyType.IsGenericType Then
                    ' Example: "System.Nullable`1[System.Int32]" becomes "[System.Int32]" here and
                    ' "System.Int32" after the brackets are removed on the next line.
                    Dim tempSubstring As String = pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("["))
                    tempSubstring = tempSubstring.Replace("[", "").Replace("]", "")
                    ' Type.GetType with throwOnError False and ignoreCase True returns Nothing
                    ' instead of throwing when the name cannot be resolved.
                    dataCol = New DataColumn(pi.Name, System.Type.GetType(tempSubstring, False, True))
                    dataTb.Columns.Add(dataCol)
                Else
                    dataCol = New DataColumn(pi.Name, pi.PropertyType)
                    dataTb.Columns.Add(dataCol)
                End If
            Next

            For Index As Integer = 0 To p_compensationtypeList.Count - 1
                Dim p_compensationtype As p_CompensationType = p_compensationtypeList(Index)
                dr = dataTb.NewRow()

                For loopIndex As Integer = 0 To propInfoList.Length - 1
                    Dim pi As PropertyInfo = propInfoList(loopIndex)

                    ' A Nothing property value, such as an empty nullable or a Nothing string, is
                    ' stored as DBNull so the cell reads as null in the DataTable.
                    If pi.GetValue(p_compensationtype, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(p_compensationtype, Nothing)
                    End If
                Next

                ' Rows are added in list order, so row index i in the table corresponds to item i
                ' in the list.
                dataTb.Rows.Add(dr)
            Next

            dr = Nothing
            propInfoList = Nothing
            Return dataTb
        End Function
#End Region

    End Class

End Namespace
