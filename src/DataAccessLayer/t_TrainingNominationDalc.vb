#Region " Namespaces "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text

Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
#Region " t_TrainingNomination Data Access Class "

    ''' <summary>
    ''' Static data-access methods for the t_TrainingNomination table, built on Enterprise Library's
    ''' Database. Each operation has several overloads that only fill in defaults (empty connection
    ''' name, no transaction, no criteria) and forward to one full method. The reflection helpers at
    ''' the end convert between lists of the model and DataTables without touching the database.
    ''' </summary>
    Public Class t_TrainingNominationDalc

#Region " Insert Methods "

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination)
            ' Uses the default connection and no transaction. The literal 0 goes to a ByRef
            ' parameter, so the new identity is written into a temporary and the caller never sees
            ' it; use an overload that takes TrainingNominationId to get the key back.
            Insert(t_trainingnomination, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                                ByVal connectionStringName As String)
            ' Same as the one-argument form but against the named connection; the generated key is
            ' discarded here too.
            Insert(t_trainingnomination, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, ByRef TrainingNominationId As Int32)
            ' Passes the caller's variable by reference, so after the call it holds the identity
            ' value returned by the insert.
            Insert(t_trainingnomination, Nothing, String.Empty, TrainingNominationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                                ByVal connectionStringName As String, ByRef TrainingNominationId As Int32)
            Insert(t_trainingnomination, Nothing, connectionStringName, TrainingNominationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                                ByVal transaction As DbTransaction, ByRef TrainingNominationId As Int32)
            ' Runs inside the caller's transaction, so the connection stays open after the insert,
            ' and commit or rollback remains the caller's job.
            Insert(t_trainingnomination, transaction, String.Empty, TrainingNominationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                                ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Transaction plus named connection; like the other overloads that pass 0, the key is
            ' discarded.
            Insert(t_trainingnomination, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                                ByVal transaction As DbTransaction)
            Insert(t_trainingnomination, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the t_TrainingNomination table.
        ''' </summary>
        Public Shared Sub Insert(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                                ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TrainingNominationId As Int32)


            ' Full insert that every overload reaches. When a transaction is passed, the command
            ' runs on that transaction's connection rather than on a new one.
            Dim db As Database
            ' An empty or Nothing name falls back to the default name held by ConfigManager; any
            ' other value must name a configured connection string, or CreateDatabase fails.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand


            Dim sqlCommand As New StringBuilder()

            sqlCommand.Append("insert into t_TrainingNomination(")
            ' All eleven data columns are always listed, in the same order as the placeholders
            ' below. TrainingNominationId is not listed, and its value is read back by the
            ' trailing select.
            sqlCommand.Append("[TrainingScheduleId], " & _
                          "[CourseApplicationId], " & _
                          "[EmployeeId], " & _
                          "[IsCompleted], " & _
                          "[Remarks], " & _
                          "[CreatedBy], " & _
                          "[CreatedOn], " & _
                          "[LastModifiedBy], " & _
                          "[LastModifiedOn], " & _
                          "[PerDiem], " & _
                          "[Transport]")
            sqlCommand.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, so on SQL Server the
            ' statement reads "values( @TrainingScheduleId, @CourseApplicationId, ...)". The same
            ' call is repeated when the parameters are added, so each placeholder name matches its
            ' parameter exactly.
            sqlCommand.Append(String.Format("{0}", db.BuildParameterName("TrainingScheduleId")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CourseApplicationId")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("EmployeeId")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("IsCompleted")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("Remarks")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("PerDiem")))
            sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("Transport")))

            sqlCommand.Append(")")
            ' SCOPE_IDENTITY() returns the identity value generated by the insert in the same
            ' batch, so ExecuteScalar below receives the new key as the first column of the only
            ' result row.
            sqlCommand.Append(" select scope_identity()")
            ' The insert and the select are sent together as one text command, so both run in a
            ' single round trip.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            ' Every parameter is added whatever its value: a Nothing property becomes DBNull.Value
            ' so the column is written as NULL, otherwise the value is sent with the DbType given.
            ' Unlike Update, an Int32.MinValue or Decimal.MinValue here is stored as that number,
            ' not as NULL.
            Dim objectValue As Object
            If t_trainingNomination.TrainingScheduleId Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.TrainingScheduleId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, objectValue)
            If t_trainingNomination.CourseApplicationId Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.CourseApplicationId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, objectValue)
            If t_trainingNomination.EmployeeId Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.EmployeeId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, objectValue)
            If t_trainingNomination.IsCompleted Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.IsCompleted
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsCompleted"), DbType.Boolean, objectValue)
            If t_trainingNomination.Remarks Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.Remarks
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.[String], objectValue)
            If t_trainingNomination.CreatedBy Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.CreatedBy
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
            ' OrElse stops before .Value when CreatedOn is Nothing. DateTime.MinValue is also
            ' treated as "no date" and written as NULL, which keeps a default-initialised date out
            ' of the column; LastModifiedOn below follows the same rule.
            If t_trainingNomination.CreatedOn Is Nothing OrElse t_trainingNomination.CreatedOn.Value = DateTime.MinValue Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.CreatedOn
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
            If t_trainingNomination.LastModifiedBy Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.LastModifiedBy
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
            If t_trainingNomination.LastModifiedOn Is Nothing OrElse t_trainingNomination.LastModifiedOn.Value = DateTime.MinValue Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.LastModifiedOn
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
            If t_trainingNomination.PerDiem Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.PerDiem
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PerDiem"), DbType.Decimal, objectValue)
            If t_trainingNomination.Transport Is Nothing Then
                objectValue = DBNull.Value
            Else
                objectValue = t_trainingNomination.Transport
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Transport"), DbType.Decimal, objectValue)
            Try
                If transaction Is Nothing Then
                    ' Visual Basic names are case-insensitive, so this assigns the ByRef
                    ' TrainingNominationId parameter. The scalar from scope_identity() arrives as
                    ' a numeric object and CType converts it, so a new key of 1057 comes back as
                    ' the Int32 1057.
                    trainingNominationId = CType(db.ExecuteScalar(dbCommand), Int32)
                Else
                    ' Executing with the transaction leaves the connection open for the caller's
                    ' later steps, which is why the Finally block closes it only when no
                    ' transaction was passed.
                    trainingNominationId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' close the connection when no transaction is in use...
                If transaction Is Nothing AndAlso _
                   Not dbCommand.Connection Is Nothing AndAlso _
                   dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region " Update Methods "

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination) As Int32
            ' Key-based update on the default connection: with no criteria, the WHERE clause
            ' matches on the model's TrainingNominationId.
            Return Update(t_trainingnomination, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                           ByVal transaction As DbTransaction) As Int32
            Return Update(t_trainingnomination, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                           ByVal transaction As DbTransaction, _
                           ByVal connectionStringName As String) As Int32
            Return Update(t_trainingnomination, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                           ByVal criteria As String) As Int32
            ' Criteria replaces the key match, so every row matching it receives the same values.
            Return Update(t_trainingnomination, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                           ByVal criteria As String, _
                           ByVal connectionStringName As String) As Int32
            Return Update(t_trainingnomination, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                           ByVal criteria As String, _
                           ByVal transaction As DbTransaction) As Int32
            Return Update(t_trainingnomination, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Update(ByVal t_trainingnomination As Model.t_TrainingNomination, _
                           ByVal criteria As String, _
                           ByVal transaction As DbTransaction, _
                           ByVal connectionStringName As String) As Int32

            ' Full update that every overload reaches, returning the affected row count. Each
            ' property acts as a three-way switch: Nothing leaves the column out of the statement,
            ' the type's MinValue (Int32, Decimal or DateTime) writes NULL, and any other value is
            ' written as given. IsCompleted and Remarks have no such NULL marker, so through this
            ' method they can only be set to a value or left unchanged.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' The SET list is built first on its own. Each present property prepends ", " only
            ' when something is already in the builder, so the first assignment has no leading
            ' comma; setting only Remarks and PerDiem yields "Remarks = @Remarks, PerDiem =
            ' @PerDiem" on SQL Server.
            If Not t_trainingNomination.TrainingScheduleId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TrainingScheduleId = {0}", db.BuildParameterName("TrainingScheduleId"))
            End If
            If Not t_trainingNomination.CourseApplicationId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CourseApplicationId = {0}", db.BuildParameterName("CourseApplicationId"))
            End If
            If Not t_trainingNomination.EmployeeId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If Not t_trainingNomination.IsCompleted Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsCompleted = {0}", db.BuildParameterName("IsCompleted"))
            End If
            If Not t_trainingNomination.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If Not t_trainingNomination.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' CreatedOn joins the SET list whenever it is not Nothing, even when it holds
            ' DateTime.MinValue; in that case the parameter added further down carries NULL.
            If Not t_trainingNomination.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If Not t_trainingNomination.LastModifiedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If Not t_trainingNomination.LastModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If Not t_trainingNomination.PerDiem Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PerDiem = {0}", db.BuildParameterName("PerDiem"))
            End If
            If Not t_trainingNomination.Transport Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Transport = {0}", db.BuildParameterName("Transport"))
            End If

            ' With no property set there is nothing to update, so the method returns 0 affected
            ' rows without executing anything and without looking at criteria.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria, the row is matched by a key parameter that is added near the end.
            ' With criteria, the text is placed verbatim after "where", so any values in it must
            ' already be written as SQL literals, and no key parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  TrainingNominationId = {0}", db.BuildParameterName("TrainingNominationId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set " prefix is inserted at position 0 only now, because the length
            ' test above relies on the builder holding nothing but the SET list. Continuing the
            ' example, the final text is "update t_TrainingNomination set Remarks = @Remarks,
            ' PerDiem = @PerDiem  where  TrainingNominationId = @TrainingNominationId".
            sqlCommand.Insert(0, "update t_TrainingNomination set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under the same conditions that put their placeholders into the
            ' SET clause, so each placeholder gets exactly one parameter. Changing a condition in
            ' one block without the other would either leave a placeholder unbound or send a
            ' parameter the statement never uses.
            If Not t_trainingNomination.TrainingScheduleId Is Nothing Then
                ' Int32.MinValue is the marker for NULL: a TrainingScheduleId of Int32.MinValue
                ' clears the column, while 0 or any other value is stored as is.
                If t_trainingNomination.TrainingScheduleId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, t_trainingNomination.TrainingScheduleId)
                End If
            End If
            If Not t_trainingNomination.CourseApplicationId Is Nothing Then
                If t_trainingNomination.CourseApplicationId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, t_trainingNomination.CourseApplicationId)
                End If
            End If
            If Not t_trainingNomination.EmployeeId Is Nothing Then
                If t_trainingNomination.EmployeeId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, t_trainingNomination.EmployeeId)
                End If
            End If
            ' IsCompleted and Remarks are sent as they are; no value of either turns into NULL
            ' here.
            If Not t_trainingNomination.IsCompleted Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsCompleted"), DbType.Boolean, t_trainingNomination.IsCompleted)
            End If
            If Not t_trainingNomination.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.[String], t_trainingNomination.Remarks)
            End If
            ' CreatedBy and LastModifiedBy use the same Int32.MinValue marker as the id columns
            ' above.
            If Not t_trainingNomination.CreatedBy Is Nothing Then
                If t_trainingNomination.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_trainingNomination.CreatedBy)
                End If
            End If
            ' A CreatedOn of DateTime.MinValue clears the column; any other date is written.
            If Not t_trainingNomination.CreatedOn Is Nothing Then
                If t_trainingNomination.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_trainingNomination.CreatedOn)
                End If
            End If
            If Not t_trainingNomination.LastModifiedBy Is Nothing Then
                If t_trainingNomination.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_trainingNomination.LastModifiedBy)
                End If
            End If
            If Not t_trainingNomination.LastModifiedOn Is Nothing Then
                If t_trainingNomination.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_trainingNomination.LastModifiedOn)
                End If
            End If
            ' Decimal.MinValue plays the same NULL role for PerDiem and Transport.
            If Not t_trainingNomination.PerDiem Is Nothing Then
                If t_trainingNomination.PerDiem = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDiem"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDiem"), DbType.Decimal, t_trainingNomination.PerDiem)
                End If
            End If
            If Not t_trainingNomination.Transport Is Nothing Then
                If t_trainingNomination.Transport = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Transport"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Transport"), DbType.Decimal, t_trainingNomination.Transport)
                End If
            End If
            ' Only the key-matched form has the TrainingNominationId placeholder, so the parameter
            ' is added only in that case, with the key taken from the model.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, t_trainingNomination.TrainingNominationId)
            End If
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed: 1 or 0 for a key match,
                    ' and possibly many for criteria.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' close the connection when no transaction is in use...
                If transaction Is Nothing AndAlso _
                   Not dbCommand.Connection Is Nothing AndAlso _
                   dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes a record from the t_TrainingNomination table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal t_trainingnomination As Model.t_TrainingNomination) As Int32
            ' Deletes by the model's TrainingNominationId on the default connection; only the
            ' model's key is read.
            Return Delete(t_trainingnomination, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the t_TrainingNomination table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal t_trainingnomination As Model.t_TrainingNomination, ByVal transaction As DbTransaction) As Int32
            Return Delete(t_trainingnomination, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the t_TrainingNomination table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal t_trainingnomination As Model.t_TrainingNomination, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(t_trainingnomination, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records of the t_TrainingNomination table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            ' Criteria-only overloads pass Nothing for the model, so the criteria must not be
            ' empty. If it were, the full method would build the key match and read
            ' TrainingNominationId from Nothing, raising a NullReferenceException before any SQL
            ' runs.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes the records of the t_TrainingNomination table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records of the t_TrainingNomination table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the t_TrainingNomination table by primary key or by criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal t_trainingnomination As Model.t_TrainingNomination, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32


            ' Full delete that every overload reaches, returning the affected row count. When
            ' criteria is empty, it removes the one row whose key equals the model's
            ' TrainingNominationId. Otherwise it removes every row matching criteria, and the
            ' model is never read and may be Nothing.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from t_TrainingNomination")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat(" where TrainingNominationId =  {0}", db.BuildParameterName("TrainingNominationId"))
            Else
                ' Criteria is placed after "where" as raw SQL text, for example "EmployeeId = 12
                ' and IsCompleted = 0".
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If


            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This test repeats the one above, so the key parameter exists exactly when its
            ' placeholder does.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, t_trainingnomination.TrainingNominationId)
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
                ' close the connection when no transaction is in use...
                If transaction Is Nothing AndAlso _
                   Not dbCommand.Connection Is Nothing AndAlso _
                   dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' Retrieves the records of the t_TrainingNomination table that match the criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, _
        ByVal connectionStringName As String) As List(Of Model.t_TrainingNomination)
            ' "select *" returns every column, and BuildList reads each of the twelve columns it
            ' expects by name. Criteria is appended as raw SQL after "where"; an empty or Nothing
            ' criteria returns every row.
            Dim sqlCommand As String = "select * from t_TrainingNomination"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " & criteria

            End If


            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' The whole list is built from the reader before the Return completes, so closing
                ' the reader in the Finally block, whether BuildList succeeds or throws, does not
                ' cut the result short.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' Retrieves all records from the t_TrainingNomination table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Model.t_TrainingNomination)
            ' All rows, read through the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves the records of the t_TrainingNomination table that match the criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.t_TrainingNomination)
            Return Retrieve(criteria, String.Empty)

        End Function

#End Region

#Region " RetrieveByKey  Method "

        ''' <summary>
        ''' Retrieves a record from the t_TrainingNomination table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal trainingnominationid As Int32, ByVal connectionStringName As String) As Model.t_TrainingNomination

            ' The key is formatted into the criteria text, so key 42 runs "select * from
            ' t_TrainingNomination where TrainingNominationId = 42".
            Dim t_trainingnominationList As List(Of Model.t_TrainingNomination) = Retrieve(String.Format("TrainingNominationId = {0}", trainingnominationid), connectionStringName)

            ' An unknown key gives an empty list and the method returns Nothing; if several rows
            ' ever matched, only the first in reader order would be returned.
            If t_trainingnominationList.Count = 0 Then
                Return Nothing
            Else
                Return t_trainingnominationList(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves a record from the t_TrainingNomination table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal trainingnominationid As Int32) As Model.t_TrainingNomination

            ' Same lookup on the default connection.
            Return RetrieveByKey(trainingnominationid, String.Empty)
        End Function

#End Region

#Region " Data Reader Builder "
        ''' <summary>
        ''' Builds a List of t_TrainingNomination objects from the supplied DataReader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.t_TrainingNomination)
            ' Reads forward through the reader once without closing it; Retrieve closes it
            ' afterwards. Each row yields a new object, and the list keeps the reader's row order.
            Dim t_trainingnominationList As New List(Of t_TrainingNomination)()
            Dim t_trainingnomination As t_TrainingNomination
            While dataReader.Read()
                'Values to be set to object
                t_trainingnomination = New t_TrainingNomination()
                ''Check for DBNull values and set value to object
                If Not IsDBNull(dataReader("TrainingNominationId")) Then
                    t_trainingnomination.TrainingNominationId = CType(dataReader("TrainingNominationId"), Int32)
                End If
                If Not IsDBNull(dataReader("TrainingScheduleId")) Then
                    t_trainingnomination.TrainingScheduleId = CType(dataReader("TrainingScheduleId"), Int32)
                End If
                If Not IsDBNull(dataReader("CourseApplicationId")) Then
                    t_trainingnomination.CourseApplicationId = CType(dataReader("CourseApplicationId"), Int32)
                End If
                If Not IsDBNull(dataReader("EmployeeId")) Then
                    t_trainingnomination.EmployeeId = CType(dataReader("EmployeeId"), Int32)
                End If
                If Not IsDBNull(dataReader("IsCompleted")) Then
                    t_trainingnomination.IsCompleted = CType(dataReader("IsCompleted"), Boolean)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    t_trainingnomination.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    t_trainingnomination.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    t_trainingnomination.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    t_trainingnomination.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    t_trainingnomination.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("PerDiem")) Then
                    t_trainingnomination.PerDiem = CType(dataReader("PerDiem"), Decimal)
                End If
                If Not IsDBNull(dataReader("Transport")) Then
                    t_trainingnomination.Transport = CType(dataReader("Transport"), Decimal)
                End If
                ' The object is added only after all twelve columns are copied, so a failing
                ' conversion leaves no partly filled item in the list.
                t_trainingnominationList.Add(t_trainingnomination)

            End While

            Return t_trainingnominationList
        End Function
#End Region

#Region "Static ToObjectMethod"
        ''' <summary>
        ''' Maps rows to objects by reflection, filling each public property of t_TrainingNomination
        ''' from the column with the same name. An empty table returns Nothing rather than an empty
        ''' list, so callers must test for Nothing. Every property needs a matching column, or the
        ''' DataRow indexer throws.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.t_TrainingNomination)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim t_trainingnominationObject As t_TrainingNomination
            Dim t_trainingnominationList As New List(Of Model.t_TrainingNomination)()
            Dim t_trainingnominationMappingschema As New t_TrainingNomination()
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim fields As Reflection.PropertyInfo() = t_trainingnominationMappingschema.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                t_trainingnominationObject = New t_TrainingNomination()
                For Each field As Reflection.PropertyInfo In fields
                    ' DBNull becomes Nothing, which leaves a Nullable property empty. Other values
                    ' are passed as stored, so each column's type must be assignable to its
                    ' property's type, such as an Int32 column into an Integer? property, or
                    ' SetValue throws.
                    If dr(field.Name) Is DBNull.Value Then
                        field.SetValue(t_trainingnominationObject, Nothing, Nothing)
                    Else
                        field.SetValue(t_trainingnominationObject, dr(field.Name), Nothing)
                    End If
                Next
                t_trainingnominationList.Add(t_trainingnominationObject)
            Next
            t_trainingnominationObject = Nothing
            fields = Nothing
            Return t_trainingnominationList
        End Function

#End Region

#Region "Data table Mapper"
        ''' <summary>
        ''' Reverse of ToListOfObjects: one column per public property of the first element's
        ''' runtime type, and one row per list item. An empty list returns Nothing instead of an
        ''' empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal t_trainingnominationList As List(Of Model.t_TrainingNomination)) As DataTable
            If t_trainingnominationList.Count = 0 Then
                Return Nothing
            End If
            Dim dr As DataRow
            Dim dt As DataTable
            Dim t_trainingnominationFields As Reflection.PropertyInfo() = t_trainingnominationList(0).GetType().GetProperties()
            dt = New DataTable()
            For i As Integer = 0 To t_trainingnominationFields.Length - 1
                Dim field As Reflection.PropertyInfo = t_trainingnominationFields(i)
                ' DataColumn does not accept Nullable types, so for a generic property the type
                ' argument is pulled out of the type's name. "System.Nullable`1[System.Int32]" is
                ' cut from the "[" onward, the brackets are removed, and
                ' Type.GetType("System.Int32", False, True) gives the column type.
                If field.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(field.Name, Type.GetType(field.PropertyType.ToString().Substring(field.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(field.Name, field.PropertyType))
                End If
            Next
            For i As Integer = 0 To t_trainingnominationList.Count - 1
                Dim t_trainingnomination As Model.t_TrainingNomination = t_trainingnominationList(i)
                dr = dt.NewRow()
                For ctr As Integer = 0 To t_trainingnominationFields.Length - 1
                    Dim field As Reflection.PropertyInfo = t_trainingnominationFields(ctr)
                    ' A Nothing property is stored as DBNull.Value, the DataTable's own null
                    ' marker, so a ToListOfObjects call on this table turns it back into Nothing.
                    If field.GetValue(t_trainingnomination, Nothing) Is Nothing Then
                        dr(field.Name) = DBNull.Value
                    Else
                        dr(field.Name) = field.GetValue(t_trainingnomination, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table matches item i of the list.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            t_trainingnominationFields = Nothing
            Return dt
        End Function
#End Region

    End Class
#End Region

End Namespace
