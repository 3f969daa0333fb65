Imports System.Reflection
Imports System.Text
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' This class is created for the p_Constant business entity.
    ''' </summary>
    Public Class p_ConstantDalc

#Region "Insert Method"

        ''' <summary>
        ''' Inserts a record into the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        Public Shared Sub Insert(ByVal p_constant As p_Constant)
            ' Passes no transaction and an empty connection string name, so the full Insert falls
            ' back to ConfigManager.ConnectionStringName; the new identity value is written into
            ' the local newId and then dropped, so the caller never sees the generated key.
            Dim newId As Integer = 0
            Insert(p_constant, Nothing, String.Empty, newId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByVal connectionStringName As String)
            ' Uses the named connection string but still runs without a transaction; as in the
            ' parameterless overload, the identity value returned by the insert lands in a local
            ' and is discarded.
            Dim newId As Integer = 0
            Insert(p_constant, Nothing, connectionStringName, newId)
        End Sub

        ''' <summary>
        ''' ConstantId is ByRef so the full Insert can overwrite it with the key the database
        ''' generated, e.g. a caller's variable holding 0 comes back holding the new row's
        ''' ConstantId; any value passed in is ignored and never sent to the table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByRef ConstantId As Integer)
            Insert(p_constant, Nothing, String.Empty, ConstantId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        ''' <param name="ConstantId">The value of the primary ConstantId column.</param>
        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByVal connectionStringName As String, ByRef ConstantId As Integer)
            Insert(p_constant, Nothing, connectionStringName, ConstantId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        ''' <param name="ConstantId">The value of the primary ConstantId column.</param>
        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction, ByRef ConstantId As Integer)
            ' With a transaction, the Database object is still created from the configured default
            ' name, but the command itself runs on the transaction's connection through
            ' ExecuteScalar(cmd, transaction).
            Insert(p_constant, transaction, String.Empty, ConstantId)
        End Sub

        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' The generated key is collected here only because the full Insert requires a ByRef
            ' target; it is not returned.
            Dim newId As Integer = 0
            Insert(p_constant, transaction, connectionStringName, newId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction)
            ' Enlists in the caller's transaction on the default connection string and discards
            ' the generated key.
            Dim newId As Integer = 0
            Insert(p_constant, transaction, String.Empty, newId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        ''' <param name="ConstantId">The value of the primary ConstantId column.</param>
        Public Shared Sub Insert(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ConstantId As Integer)
            ' Every core method in this class resolves its Database the same way: Nothing or an
            ' empty name selects ConfigManager.ConnectionStringName, any other text is passed to
            ' DatabaseFactory as a configured connection string name.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the DbCommand.
            Dim cmd As DbCommand
            ' The column list and the values list are built in the same order, and each
            ' placeholder comes from BuildParameterName, which adds the provider's parameter
            ' prefix; ConstantId is left out because its value is produced by the database and
            ' read back below.
            Dim sqlCmd As StringBuilder = New StringBuilder()
            sqlCmd.Append("insert into p_Constant(")
            sqlCmd.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCmd.Append(") values( ")
            sqlCmd.AppendFormat("{0}", db.BuildParameterName("Code"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCmd.Append(")")
            ' scope_identity() runs in the same batch as the insert, so the single scalar returned
            ' by ExecuteScalar is the identity created by this insert in this scope, not one
            ' created by another session.
            sqlCmd.Append(" select scope_identity()")

            ' The SQL text holds only parameter placeholders, so entity values never become part
            ' of the statement text on insert.
            cmd = db.GetSqlStringCommand(sqlCmd.ToString())

            ' A string property that is Nothing is sent as DBNull.Value, which ADO.NET turns into
            ' SQL NULL; an empty string is sent as an empty string, not as NULL.
            Dim CodeParameterValue As Object
            If Not p_constant.Code Is Nothing Then
                CodeParameterValue = p_constant.Code
            Else
                CodeParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, CodeParameterValue)

            Dim NameParameterValue As Object
            If Not p_constant.Name Is Nothing Then
                NameParameterValue = p_constant.Name
            Else
                NameParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, NameParameterValue)

            Dim RemarksParameterValue As Object
            If Not p_constant.Remarks Is Nothing Then
                RemarksParameterValue = p_constant.Remarks
            Else
                RemarksParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, RemarksParameterValue)

            Dim StatusParameterValue As Object
            ' Integer columns only check HasValue here, so Integer.MinValue is stored as that
            ' number on insert, unlike Update, which treats it as a request to store NULL.
            If p_constant.Status.HasValue Then
                StatusParameterValue = p_constant.Status
            Else
                StatusParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, StatusParameterValue)

            Dim CreatedByParameterValue As Object
            If p_constant.CreatedBy.HasValue Then
                CreatedByParameterValue = p_constant.CreatedBy
            Else
                CreatedByParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, CreatedByParameterValue)

            Dim CreatedOnParameterValue As Object
            ' Dates become NULL both when the property has no value and when it equals
            ' DateTime.MinValue, which lies below the range of the SQL Server datetime type; for
            ' example a default-initialized DateTime is stored as NULL rather than failing.
            If p_constant.CreatedOn.HasValue AndAlso p_constant.CreatedOn.Value <> DateTime.MinValue Then
                CreatedOnParameterValue = p_constant.CreatedOn
            Else
                CreatedOnParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOnParameterValue)

            Dim LastModifiedByParameterValue As Object
            If p_constant.LastModifiedBy.HasValue Then
                LastModifiedByParameterValue = p_constant.LastModifiedBy
            Else
                LastModifiedByParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedByParameterValue)

            Dim LastModifiedOnParameterValue As Object
            If p_constant.LastModifiedOn.HasValue AndAlso p_constant.LastModifiedOn.Value <> DateTime.MinValue Then
                LastModifiedOnParameterValue = p_constant.LastModifiedOn
            Else
                LastModifiedOnParameterValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOnParameterValue)

            ' Any exception from execution propagates to the caller, and the Finally block still
            ' runs first.
            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first row, here the
                    ' scope_identity() value, which arrives as a decimal; CInt narrows it to the
                    ' Integer key written into ConstantId.
                    ConstantId = CInt(db.ExecuteScalar(cmd))
                Else
                    ConstantId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given; with a transaction
                ' the connection belongs to the caller and must stay open for further commands and
                ' for the commit or rollback.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "Update Method"

        ''' <summary>
        ''' Updates a record in the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        Public Shared Function Update(ByVal p_constant As p_Constant) As Integer
            ' No criteria means the full Update filters on the entity's own ConstantId, so exactly
            ' the row with that key is targeted.
            Return Update(p_constant, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        Public Shared Function Update(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction) As Integer
            ' Updates by primary key inside the caller's transaction, using the default connection
            ' string.
            Return Update(p_constant, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Function Update(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Criteria is passed as Nothing, so this overload always updates by primary key.
            Return Update(p_constant, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria is raw SQL inserted after "where", and every matching row receives the same
        ''' column values; the returned Integer is the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal p_constant As p_Constant, ByVal criteria As String) As Integer
            Return Update(p_constant, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_constant As p_Constant, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Same criteria behaviour as above but against a named connection string and without a
            ' transaction.
            Return Update(p_constant, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="criteria">The where clause expression.</param>
        ''' <param name="transaction">The database transaction object.</param>
        Public Shared Function Update(ByVal p_constant As p_Constant, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction on the default connection
            ' string.
            Return Update(p_constant, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_Constant table.
        ''' </summary>
        ''' <param name="p_constant">A p_Constant object.</param>
        ''' <param name="criteria">The where clause expression.</param>
        ''' <param name="transaction">The database transaction object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Function Update(ByVal p_constant As p_Constant, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Resolves the Database exactly as Insert does: an empty name selects the configured
            ' default.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the DbCommand.
            Dim cmd As DbCommand
            ' Only properties that are not Nothing produce a SET fragment, so a Nothing property
            ' leaves its column unchanged; this makes every call a partial update driven by which
            ' properties the caller filled in.
            Dim sqlCmd As StringBuilder = New StringBuilder()

            If Not p_constant.Code Is Nothing Then
                ' A separator is written only when an earlier fragment exists; for example, with
                ' only Name and Status set, the text becomes "Name = @Name, Status = @Status" with
                ' no leading comma.
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If

            If Not p_constant.Name Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If Not p_constant.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            ' Nullable values use IsNot Nothing, which is true only when the property has a value,
            ' matching the HasValue checks used by Insert.
            If p_constant.Status IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            If p_constant.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If p_constant.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If p_constant.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If p_constant.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property is set there is nothing to update, so the method returns 0 rows
            ' affected without building or running a command.
            If sqlCmd.Length = 0 Then
                Return 0
            End If

            ' Empty criteria filters on the ConstantId placeholder; non-empty criteria is appended
            ' verbatim and replaces the key filter entirely, so the entity's ConstantId is ignored
            ' in that case.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat("  where  ConstantId = {0}", db.BuildParameterName("ConstantId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted at the front only now, because the emptiness
            ' test above relies on the builder holding nothing but SET fragments.
            sqlCmd.Insert(0, "update p_Constant set ")

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())

            ' Parameters are added under exactly the same conditions as the SET fragments, so each
            ' placeholder gets one matching parameter; changing one condition without the other
            ' would leave an unbound placeholder or an unused parameter.
            If Not p_constant.Code Is Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, p_constant.Code)
            End If

            If Not p_constant.Name Is Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, p_constant.Name)
            End If

            ' Strings have no sentinel value, so a string column cannot be set to NULL through
            ' this method: Nothing skips the column, and an empty string stores an empty string.
            If Not p_constant.Remarks Is Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_constant.Remarks)
            End If

            If p_constant.Status IsNot Nothing Then
                ' Integer.MinValue is the sentinel for writing NULL; for example Status =
                ' Integer.MinValue yields "Status = @Status" bound to DBNull, while Status = 3
                ' binds 3.
                If p_constant.Status.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_constant.Status)
                End If
            End If

            If p_constant.CreatedBy IsNot Nothing Then
                If p_constant.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_constant.CreatedBy)
                End If
            End If

            ' DateTime.MinValue is the date sentinel: the column is included in the SET list but
            ' bound to DBNull, so it becomes NULL.
            If p_constant.CreatedOn IsNot Nothing Then
                If p_constant.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_constant.CreatedOn)
                End If
            End If

            If p_constant.LastModifiedBy IsNot Nothing Then
                If p_constant.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_constant.LastModifiedBy)
                End If
            End If

            If p_constant.LastModifiedOn IsNot Nothing Then
                If p_constant.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_constant.LastModifiedOn)
                End If
            End If

            ' The key parameter exists only in primary-key mode, matching the where clause built
            ' above; in criteria mode no ConstantId parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ConstantId"), DbType.Int32, p_constant.ConstantId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed, so 0 means no row
                    ' matched the key or the criteria.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, a caller-supplied transaction keeps its connection open; only a
                ' connection the command opened on its own is closed.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Delete Method"

        ''' <summary>
        ''' Deletes a record from the p_Constant table by its primary key.
        ''' </summary>
        ''' <param name="p_constant">p_Constant object.</param>
        Public Shared Function Delete(ByVal p_constant As p_Constant) As Integer
            ' Deleting by key reads p_constant.ConstantId, so the entity passed here must not be
            ' Nothing.
            Return Delete(p_constant, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the p_Constant table by its primary key.
        ''' </summary>
        ''' <param name="p_constant">p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        Public Shared Function Delete(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction) As Integer
            ' Deletes by primary key inside the caller's transaction.
            Return Delete(p_constant, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the p_Constant table by its primary key.
        ''' </summary>
        ''' <param name="p_constant">p_Constant object.</param>
        ''' <param name="transaction">The database transaction object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Function Delete(ByVal p_constant As p_Constant, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_constant, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records from the p_Constant table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' Passes Nothing for the entity, so criteria must be non-empty here: with empty
            ' criteria the full Delete falls back to key mode and reads ConstantId from the
            ' Nothing entity, which raises a NullReferenceException.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes the records from the p_Constant table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based delete on a named connection string; the same non-empty criteria
            ' requirement applies.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records from the p_Constant table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction; every row matching the
            ' criteria is removed.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the p_Constant table by primary key or by criteria.
        ''' </summary>
        ''' <param name="p_constant">p_Constant object.</param>
        ''' <param name="criteria">The where clause expression.</param>
        ''' <param name="transaction">The database transaction object.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Function Delete(ByVal p_constant As p_Constant, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            ' Same connection resolution as Insert and Update.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the DbCommand.
            Dim cmd As DbCommand

            Dim sqlCmd As StringBuilder = New StringBuilder()
            sqlCmd.AppendFormat("delete from p_Constant")
            ' Key mode and criteria mode are chosen by the same test here and at parameter binding
            ' below, so the placeholder and its parameter always appear together.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat(" where ConstantId =  {0}", db.BuildParameterName("ConstantId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' The key value comes from the entity; in criteria mode the entity is never
                ' touched, which is why the criteria-only overloads can pass Nothing.
                db.AddInParameter(cmd, db.BuildParameterName("ConstantId"), DbType.Int32, p_constant.ConstantId)
            End If

            Try
                If transaction Is Nothing Then
                    ' Returns the number of deleted rows, 0 when nothing matched.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method was not given a transaction.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        '''	Retrieves the records from the p_Constant table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">The where clause expression.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Constant)
            ' select * returns every column; BuildList reads columns by name, so the table must
            ' provide each of the names it reads or the read fails.
            Dim sqlCmd As String
            sqlCmd = "select * from p_Constant"

            ' Add the where clause if any.
            If Not String.IsNullOrEmpty(criteria) Then
                ' Criteria is concatenated verbatim after "where", so it must be a complete SQL
                ' condition such as "Status = 1".
                sqlCmd += " where " & criteria
            End If

            ' Create the database object.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Retrieve the p_Constant records.
            Dim dataReader As DbDataReader = Nothing
            Try
                ' ExecuteReader returns an IDataReader; the cast lets it be passed to BuildList,
                ' which takes a DbDataReader.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
                ' BuildList reads the reader to the end before the Finally block closes it, so the
                ' returned list is fully materialized.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed even when BuildList throws partway through, and the check
                ' avoids closing it twice.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        '''	Retrieves all records from the p_Constant table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_Constant)
            ' Empty criteria adds no where clause, so every row of the table is returned.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        '''	Retrieves the records from the p_Constant table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">The where clause expression.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Constant)
            ' Uses the default connection string; empty criteria returns all rows.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        '''	Retrieves a record from the p_Constant table by its primary key.
        ''' </summary>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Shared Function RetrieveByKey(ByVal constantid As Integer, ByVal connectionStringName As String) As p_Constant
            ' The key is formatted as an integer literal, e.g. 42 gives the criteria "ConstantId =
            ' 42", so the text contains only digits and an optional minus sign.
            Dim p_constantList As List(Of p_Constant) = Retrieve(String.Format("ConstantId = {0}", constantid), connectionStringName)
            ' No matching row gives Nothing rather than an empty object, so callers must test the
            ' result before use.
            If p_constantList.Count = 0 Then
                Return Nothing
            End If
            Return p_constantList(0)
        End Function

        ''' <summary>
        '''	Retrieves a record from the p_Constant table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal constantid As Integer) As p_Constant
            ' Looks up the key on the default connection string.
            Return RetrieveByKey(constantid, String.Empty)
        End Function

#End Region

#Region "Helper Functions"

        ''' <summary>
        ''' Turns each reader row into a new p_Constant; a DBNull column is skipped, leaving that
        ''' property as the new object's constructor set it.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Constant)
            Dim p_constantList As List(Of p_Constant) = New List(Of p_Constant)()

            ' Read all records.
            While dataReader.Read()
                ' Read the record.
                Dim constantItem As p_Constant = New p_Constant()

                ' Each column is read by name, so a renamed or missing column in the result set
                ' raises an error here rather than silently leaving the property empty.
                If Not IsDBNull(dataReader("ConstantId")) Then constantItem.ConstantId = CType(dataReader("ConstantId"), Integer?)

                If Not IsDBNull(dataReader("Code")) Then constantItem.Code = CType(dataReader("Code"), String)

                If Not IsDBNull(dataReader("Name")) Then constantItem.Name = CType(dataReader("Name"), String)

                If Not IsDBNull(dataReader("Remarks")) Then constantItem.Remarks = CType(dataReader("Remarks"), String)

                If Not IsDBNull(dataReader("Status")) Then constantItem.Status = CType(dataReader("Status"), Integer?)

                If Not IsDBNull(dataReader("CreatedBy")) Then constantItem.CreatedBy = CType(dataReader("CreatedBy"), Integer?)

                If Not IsDBNull(dataReader("CreatedOn")) Then constantItem.CreatedOn = CType(dataReader("CreatedOn"), DateTime?)

                If Not IsDBNull(dataReader("LastModifiedBy")) Then constantItem.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer?)

                If Not IsDBNull(dataReader("LastModifiedOn")) Then constantItem.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime?)

                p_constantList.Add(constantItem)
            End While
            Return p_constantList
        End Function

        ''' <summary>
        ''' Maps rows by reflection: every public property of p_Constant is read from the column
        ''' with the same name, so the table must have a column for each property and each column's
        ''' value must be assignable to its property type.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_Constant)
            ' An empty table yields Nothing, not an empty list, so callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim l As New List(Of p_Constant)
            ' This instance only supplies the property list; each row gets a fresh object below so
            ' list entries never share one instance.
            Dim constantItem As p_Constant = New p_Constant
            Dim properties() As PropertyInfo = constantItem.GetType().GetProperties
            Dim dr As DataRow
            For index As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(index)
                constantItem = New p_Constant

                For Each item In properties
                    ' DBNull is turned into Nothing, which leaves a nullable or string property
                    ' without a value.
                    If dr(item.Name) Is DBNull.Value Then
                        item.SetValue(constantItem, Nothing, Nothing)
                    Else
                        item.SetValue(constantItem, dr(item.Name), Nothing)
                    End If
                Next

                l.Add(constantItem)
            Next

            constantItem = Nothing
            properties = Nothing

            Return l
        End Function

        ''' <summary>
        ''' Builds a table whose columns mirror p_Constant's public properties, the inverse of
        ''' ToListOfObjects; an empty list returns Nothing, and the property list is taken from the
        ''' first item.
        ''' </summary>
        Public Shared Function ToDataTable(p_constantList As List(Of p_Constant)) As DataTable
            If p_constantList.Count = 0 Then
                Return Nothing
            End If

            Dim properties() As PropertyInfo = p_constantList(0).GetType().GetProperties
            Dim dt As DataTable = New DataTable

            For Each pi In properties
                ' A DataColumn cannot use a Nullable type, so the underlying type is extracted
                ' from the type name: "System.Nullable`1[System.Int32]" is cut from "[" and
                ' stripped of brackets to give "System.Int32", resolved by Type.GetType with
                ' throwOnError False and ignoreCase True.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next

            Dim dr As DataRow
            For Each constantItem In p_constantList
                dr = dt.NewRow
                For Each prop In properties
                    ' A property with no value is stored as DBNull.Value, which is how a DataRow
                    ' represents a missing value.
                    If prop.GetValue(constantItem, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(constantItem, Nothing)
                    End If
                Next
                ' Each row is added only after all its properties are copied, so the table
                ' receives one complete row per list item, in list order.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region

    End Class
End Namespace
