Imports Pelravia.Bank.Model
Imports System.Text
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Provides data access layer functionality for table <c>t_TrainingSchedule</c>.
    ''' <seealso cref="Pelravia.Bank.Model.t_TrainingSchedule" />
    ''' </summary>
    ''' <remarks>
    ''' <list type="bullet">
    ''' <listheader><description>Following methods are supported</description></listheader>
    ''' <item><description><see cref="t_TrainingScheduleDalc.Insert(Pelravia.Bank.Model.t_TrainingSchedule)"></see></description></item>
    ''' <item><description><see cref="t_TrainingScheduleDalc.Update(Pelravia.Bank.Model.t_TrainingSchedule, String)"></see></description></item>
    ''' <item><description><see cref="t_TrainingScheduleDalc.Delete(Pelravia.Bank.Model.t_TrainingSchedule, String, DbTransaction, String)"></see></description></item>
    ''' <item><description><see cref="t_TrainingScheduleDalc.Retrieve(String)"></see></description></item>
    ''' <item><description><see cref="t_TrainingScheduleDalc.RetrieveByKey(Int32)"></see></description></item>
    ''' </list>
    ''' Reference: t_TrainingScheduleDalc class in DAL (Data Access Layer).
    ''' </remarks>
Public Class t_TrainingScheduleDalc
#Region "Public Methods"
#Region "Insert"
    ''' <summary>
    ''' Inserts the specified t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <remarks> 
    ''' It builds insert statement and the <c>Microsoft.Practices.EnterpriseLibrary.Data.Database</c> class of EnterpriseLibrary
    ''' object is used to interact with database. Connection string from Application configuration 
    ''' file is used.
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule)
        Insert(t_trainingschedule, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts the specified t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <remarks> 
    ''' It builds insert statement and the <c>Microsoft.Practices.EnterpriseLibrary.Data.Database</c> class of EnterpriseLibrary
    ''' object is used to interact with database. This overload takes connection string name as argument. 
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByVal connectionStringName As String)
        Insert(t_trainingschedule, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts and returns the primary key for t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="TrainingScheduleId">The primary key value.</param>
    ''' <remarks> 
    ''' Return the inserted key. It transfers the control to <c>Insert</c> overload that takes the primary key as an argument.
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByRef TrainingScheduleId As Int32)
        ' Call the overloaded method
        Insert(t_trainingschedule, Nothing, String.Empty, TrainingScheduleId)
    End Sub

    ''' <summary>
    ''' Inserts and returns the primary key for t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <param name="TrainingScheduleId">The primary key value.</param>
    ''' <remarks>
    ''' Returns the primary key. It transfers the control to <c>Insert</c> overload that takes the primary key as an argument.
    ''' It is an overloaded method that take connection string name.
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByVal connectionStringName As String, ByRef TrainingScheduleId As Int32)
        Insert(t_trainingschedule, Nothing, connectionStringName, TrainingScheduleId)
    End Sub

    ''' <summary>
    ''' Inserts and returns the primary key for t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <param name="TrainingScheduleId">The primary key value.</param>
    ''' <remarks>
    ''' The connection string specified in the configuration file is used.Return the inserted key. It transfers the control to <c>Insert</c> overload that takes the primary key as an argument. 
    ''' This is an overloaded method that takes transaction object as an argument.
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction, ByRef TrainingScheduleId As Int32)
        ' Call the overloaded method
        Insert(t_trainingschedule, transaction, String.Empty, TrainingScheduleId)
    End Sub

    ''' <summary>
    ''' Inserts specified t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks>
    ''' It builds insert statement and the <c>Microsoft.Practices.EnterpriseLibrary.Data.Database</c> class of EnterpriseLibrary
    ''' object is used to interact with database. This overload takes connection string name and transaction.
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' Call the overloaded method
        Insert(t_trainingschedule, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts the specified t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks> 
    ''' The connection string specified in the configuration file is used. It builds insert statement and the 
    ''' <c>Microsoft.Practices.EnterpriseLibrary.Data.Database</c> class of EnterpriseLibrary object is used 
    ''' to interact with database. Overloaded method takes transaction object as an argument .
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction)
        ' Call the overloaded method
        Insert(t_trainingschedule, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts the specified t_trainingschedule.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_trainingschedule.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <param name="TrainingScheduleId">The primary key value.</param>
    ''' <remarks> 
    ''' It builds insert statement and the <c>Microsoft.Practices.EnterpriseLibrary.Data.Database</c> class of EnterpriseLibrary
    ''' object is used to interact with database. Returns the inserted key. This overload takes connection string name
    ''' and transaction.
    ''' </remarks>
    Public Shared Sub Insert(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TrainingScheduleId As Int32)
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim sql As New StringBuilder

        sql.Append("insert into t_TrainingSchedule(")
        sql.Append("[CourseId], [DateFrom], [DateTo], [NoOfParticipants], [ParticipantLevelId], [Venue], [IsCompleted], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("CourseId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("DateFrom"))
        sql.AppendFormat(", {0}", db.BuildParameterName("DateTo"))
        sql.AppendFormat(", {0}", db.BuildParameterName("NoOfParticipants"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ParticipantLevelId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Venue"))
        sql.AppendFormat(", {0}", db.BuildParameterName("IsCompleted"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        sql.Append(" select scope_identity()")

        sqlCommand = db.GetSqlStringCommand(sql.ToString())

        Dim param As Object

        If t_trainingschedule.CourseId IsNot Nothing Then
            param = t_trainingschedule.CourseId
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("CourseId"), DbType.Int32, param)

        If t_trainingschedule.DateFrom IsNot Nothing AndAlso t_trainingschedule.DateFrom.Value <> DateTime.MinValue Then
            param = t_trainingschedule.DateFrom
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("DateFrom"), DbType.DateTime, param)

        If t_trainingschedule.DateTo IsNot Nothing AndAlso t_trainingschedule.DateTo.Value <> DateTime.MinValue Then
            param = t_trainingschedule.DateTo
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("DateTo"), DbType.DateTime, param)

        If t_trainingschedule.NoOfParticipants IsNot Nothing Then
            param = t_trainingschedule.NoOfParticipants
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("NoOfParticipants"), DbType.Int32, param)

        If t_trainingschedule.ParticipantLevelId IsNot Nothing Then
            param = t_trainingschedule.ParticipantLevelId
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("ParticipantLevelId"), DbType.Int32, param)

        If t_trainingschedule.Venue IsNot Nothing Then
            param = t_trainingschedule.Venue
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("Venue"), DbType.String, param)

        If t_trainingschedule.IsCompleted IsNot Nothing Then
            param = t_trainingschedule.IsCompleted
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("IsCompleted"), DbType.Boolean, param)

        If t_trainingschedule.CreatedBy IsNot Nothing Then
            param = t_trainingschedule.CreatedBy
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

        If t_trainingschedule.CreatedOn IsNot Nothing AndAlso t_trainingschedule.CreatedOn.Value <> DateTime.MinValue Then
            param = t_trainingschedule.CreatedOn
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

        If t_trainingschedule.LastModifiedBy IsNot Nothing Then
            param = t_trainingschedule.LastModifiedBy
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

        If t_trainingschedule.LastModifiedOn IsNot Nothing AndAlso t_trainingschedule.LastModifiedOn.Value <> DateTime.MinValue Then
            param = t_trainingschedule.LastModifiedOn
        Else
            param = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)


        Try
            If transaction Is Nothing Then
                TrainingScheduleId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                TrainingScheduleId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch exception As Exception
            ' Rethrow the exception
            Throw exception

        Finally
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update"
    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <remarks> It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Connection string from Application configuration 
    ''' file is used. Only modified properties are updated.
	''' It transfers the control to <c>Update</c> overload that takes criteria as an argument.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule) As Int32
        Return Update(t_trainingschedule, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks> It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Connection string from Application configuration 
    ''' file is used. Only modified properties are updated.
	''' It transfers the control to <c>Update</c> overload that takes criteria as an argument and transaction object.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction) As Int32
        Return Update(t_trainingschedule, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <remarks>It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Only modified properties are updated.
	''' It is an ovelraoded method that takes on connection string and transaction object as an argument.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Update(t_trainingschedule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <param name="criteria">The criteria.</param>
    ''' <remarks> It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Connection string from Application configuration 
    ''' file is used. Only modified properties are updated.
	''' It is an overloaded method that takes on criteria as an argument.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule, ByVal criteria As String) As Int32
        Return Update(t_trainingschedule, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <remarks>It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Only modified properties are updated.
	''' It is an ovelraoded method that takes on connection string and criteria as an argument.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Return Update(t_trainingschedule, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks>It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Only modified properties are updated.
    ''' Overloaded method takes the criteria and transaction object as arguments.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Return Update(t_trainingschedule, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the t_TrainingSchedule table.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to update.</param>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks>It uses <paramref name="t_trainingschedule"/> object properties to
    ''' build a update command. Only modified properties are updated.This
	''' method also takes Connection string name, criteria and transaction object as an arguments.
    ''' </remarks>
    Public Shared Function Update(ByVal t_trainingschedule As t_TrainingSchedule, _
     ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim sql As New StringBuilder

        If t_trainingschedule.CourseId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CourseId = {0}", db.BuildParameterName("CourseId"))
        End If
        If t_trainingschedule.DateFrom IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("DateFrom = {0}", db.BuildParameterName("DateFrom"))
        End If
        If t_trainingschedule.DateTo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("DateTo = {0}", db.BuildParameterName("DateTo"))
        End If
        If t_trainingschedule.NoOfParticipants IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("NoOfParticipants = {0}", db.BuildParameterName("NoOfParticipants"))
        End If
        If t_trainingschedule.ParticipantLevelId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ParticipantLevelId = {0}", db.BuildParameterName("ParticipantLevelId"))
        End If
        If t_trainingschedule.Venue IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Venue = {0}", db.BuildParameterName("Venue"))
        End If
        If t_trainingschedule.IsCompleted IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("IsCompleted = {0}", db.BuildParameterName("IsCompleted"))
        End If
        If t_trainingschedule.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If t_trainingschedule.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If t_trainingschedule.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If t_trainingschedule.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sql.Length = 0 Then
            Return 0
        End If

        ' Add Where clause to the update statement.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  TrainingScheduleId = {0}", db.BuildParameterName("TrainingScheduleId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If


        sql.Insert(0, "update t_TrainingSchedule set ")
        sqlCommand = db.GetSqlStringCommand(sql.ToString())

        If t_trainingschedule.CourseId IsNot Nothing Then
            If (t_trainingschedule.CourseId.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CourseId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CourseId"), DbType.Int32, t_trainingschedule.CourseId)
            End If
        End If
        If t_trainingschedule.DateFrom IsNot Nothing Then
            If (t_trainingschedule.DateFrom.Value = DateTime.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("DateFrom"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("DateFrom"), DbType.DateTime, t_trainingschedule.DateFrom)
            End If
        End If
        If t_trainingschedule.DateTo IsNot Nothing Then
            If (t_trainingschedule.DateTo.Value = DateTime.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("DateTo"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("DateTo"), DbType.DateTime, t_trainingschedule.DateTo)
            End If
        End If
        If t_trainingschedule.NoOfParticipants IsNot Nothing Then
            If (t_trainingschedule.NoOfParticipants.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NoOfParticipants"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("NoOfParticipants"), DbType.Int32, t_trainingschedule.NoOfParticipants)
            End If
        End If
        If t_trainingschedule.ParticipantLevelId IsNot Nothing Then
            If (t_trainingschedule.ParticipantLevelId.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParticipantLevelId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParticipantLevelId"), DbType.Int32, t_trainingschedule.ParticipantLevelId)
            End If
        End If
        If t_trainingschedule.Venue IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("Venue"), DbType.String, t_trainingschedule.Venue)
        End If
        If t_trainingschedule.IsCompleted IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsCompleted"), DbType.Boolean, t_trainingschedule.IsCompleted)
        End If
        If t_trainingschedule.CreatedBy IsNot Nothing Then
            If (t_trainingschedule.CreatedBy.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_trainingschedule.CreatedBy)
            End If
        End If
        If t_trainingschedule.CreatedOn IsNot Nothing Then
            If (t_trainingschedule.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_trainingschedule.CreatedOn)
            End If
        End If
        If t_trainingschedule.LastModifiedBy IsNot Nothing Then
            If (t_trainingschedule.LastModifiedBy.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_trainingschedule.LastModifiedBy)
            End If
        End If
        If t_trainingschedule.LastModifiedOn IsNot Nothing Then
            If (t_trainingschedule.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_trainingschedule.LastModifiedOn)
            End If
        End If


        ' If string is null then add primary key otherwise list of arguments is provided.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, t_trainingschedule.TrainingScheduleId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch exception As Exception
            ' Rethrow the exception
            Throw exception
        Finally
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Delete"
    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to delete.</param>
    ''' <remarks> It uses <paramref name="t_trainingschedule"/> object properties to build a delete command. Connection string 
    ''' from Application configuration file is used.It transfers the control to <c>Delete</c> overload that takes criteria as an argument.
    ''' </remarks>
    Public Shared Function Delete(ByVal t_trainingschedule As t_TrainingSchedule) As Int32
        Return Delete(t_trainingschedule, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to delete.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks>It uses <paramref name="t_trainingschedule"/> object properties to build a delete command. Connection string 
    ''' from Application configuration file is used.It transfers the control to <c>Delete</c> overload that takes criteria as an argument and transaction object.
    ''' </remarks>
    Public Shared Function Delete(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction) As Int32
        Return Delete(t_trainingschedule, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to delete.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <remarks>It transfers the control to <c>Delete</c> overload that takes criteria as an argument and transaction object and connection string name.</remarks>
    Public Shared Function Delete(ByVal t_trainingschedule As t_TrainingSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Delete(t_trainingschedule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <remarks>It transfers the control to <c>Delete</c> overload that takes criteria as an argument.
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <remarks>It overloaded  method uses criteria and connection string as an arguments.
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <remarks>It overloaded  method uses criteria as an argument.
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="t_trainingschedule">The t_TrainingSchedule record to delete.</param>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="transaction">The transaction object.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <remarks>It transfers the control to <c>Delete</c> overload that takes criteria as an argument and transaction object and connection string name.</remarks>
    Public Shared Function Delete(ByVal t_trainingschedule As t_TrainingSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim sql As New StringBuilder

        sql.AppendFormat("delete from t_TrainingSchedule")

        ' Add Where clause to the delete statement.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where TrainingScheduleId =  {0}", db.BuildParameterName("TrainingScheduleId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(sql.ToString())

        ' If string is null then add primary key otherwise list of arguments is provided.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, t_trainingschedule.TrainingScheduleId)
        End If


        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch exception As Exception
            ' Rethrow the exception
            Throw exception
        Finally
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve"
    ''' <summary>
    ''' Retrieves records from the t_TrainingSchedule table by where clause.
    ''' </summary>
    ''' <param name="criteria">The Where Clause for query.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <returns>Returns a generic list of t_TrainingSchedule objects.</returns>
    ''' <remarks>It uses the <c>ExecuteReader</c> method of <c>Microsoft.Practices.EnterpriseLibrary.Data.Database</c>
    ''' object to fill the list of t_TrainingSchedule.</remarks>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_TrainingSchedule)
        ' Preparing a Select SQL String
        Dim sql As String = "select * from t_TrainingSchedule"

        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If

        ' Creating the Database object
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

            Return BuildList(dataReader)
        Catch exception As Exception
            ' Rethrow the exception
            Throw exception

        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves all records from the t_TrainingSchedule table.
    ''' </summary>
    ''' <returns>Returns a generic list of t_TrainingSchedule objects.</returns>
    ''' <remarks>It overloaded  method uses the Retrieve method passing criteria as a null value. Connection String is taken from config file.
    ''' </remarks>
    Public Shared Function Retrieve() As List(Of t_TrainingSchedule)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves records from the t_TrainingSchedule table using where clause.
    ''' </summary>
    ''' <param name="criteria">The Where Clause for query.</param>
    ''' <returns>Returns a generic list of t_TrainingSchedule objects.</returns>
    ''' <remarks>It overloaded  method uses the Retrieve method passing empty string as a connectionstring name. Connection String is taken from config file.
    ''' </remarks>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_TrainingSchedule)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="trainingscheduleid">The trainingscheduleid.</param>
    ''' <returns>Returns a single instance of t_TrainingSchedule.</returns>
    ''' <remarks>It transfers the control to the <c>Retrieve</c> overload that takes three arguments with empty where clause.</remarks>
    Public Shared Function RetrieveByKey(ByVal trainingscheduleid As Int32) As t_TrainingSchedule
        Return RetrieveByKey(trainingscheduleid, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the t_TrainingSchedule table by a composite primary key.
    ''' </summary>
    ''' <param name="trainingscheduleid">The trainingscheduleid.</param>
    ''' <param name="connectionStringName">The connection string name.</param>
    ''' <returns>Returns a single instance of t_TrainingSchedule.</returns>
    ''' <remarks>It transfers the control to the <c>Retrieve</c> overload that
    ''' takes three arguments with empty where clause.</remarks>
    Public Shared Function RetrieveByKey(ByVal trainingscheduleid As Int32, ByVal connectionStringName As String) As t_TrainingSchedule
        ' Retrieve the record from the database based on primary key.
        Dim t_trainingscheduleList As List(Of t_TrainingSchedule) = Retrieve(String.Format("TrainingScheduleId = {0}", trainingscheduleid), connectionStringName)

        If t_trainingscheduleList.Count = 0 Then
            Return Nothing
        End If

        Return t_trainingscheduleList(0)
    End Function
#End Region


#Region "BuildList"

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_TrainingSchedule)
        Dim t_trainingscheduleList As New List(Of t_TrainingSchedule)
        While dataReader.Read()
            Dim trainingSchedule As New t_TrainingSchedule()
            If Not IsDBNull(dataReader("TrainingScheduleId")) Then
                trainingSchedule.TrainingScheduleId = DirectCast(dataReader("TrainingScheduleId"), Int32)
            End If

            If Not IsDBNull(dataReader("CourseId")) Then
                trainingSchedule.CourseId = DirectCast(dataReader("CourseId"), Int32)
            End If

            If Not IsDBNull(dataReader("DateFrom")) Then
                trainingSchedule.DateFrom = DirectCast(dataReader("DateFrom"), DateTime)
            End If

            If Not IsDBNull(dataReader("DateTo")) Then
                trainingSchedule.DateTo = DirectCast(dataReader("DateTo"), DateTime)
            End If

            If Not IsDBNull(dataReader("NoOfParticipants")) Then
                trainingSchedule.NoOfParticipants = DirectCast(dataReader("NoOfParticipants"), Int32)
            End If

            If Not IsDBNull(dataReader("ParticipantLevelId")) Then
                trainingSchedule.ParticipantLevelId = DirectCast(dataReader("ParticipantLevelId"), Int32)
            End If

            If Not IsDBNull(dataReader("Venue")) Then
                trainingSchedule.Venue = DirectCast(dataReader("Venue"), String)
            End If

            If Not IsDBNull(dataReader("IsCompleted")) Then
                trainingSchedule.IsCompleted = DirectCast(dataReader("IsCompleted"), Boolean)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                trainingSchedule.CreatedBy = DirectCast(dataReader("CreatedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                trainingSchedule.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                trainingSchedule.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                trainingSchedule.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            End If

            t_trainingscheduleList.Add(trainingSchedule)
        End While

        Return t_trainingscheduleList
    End Function

    ''' <summary>
	''' Returns a List(Of t_TrainingSchedule) from a DataTable that must contain
	''' the same columns as a SELECT * FROM t_TrainingSchedule or SELECT TrainingScheduleId, CourseId, DateFrom, DateTo, NoOfParticipants, ParticipantLevelId, Venue, IsCompleted, CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn FROM t_TrainingSchedule SQL statement
	''' </summary>
	''' <param name="dt">DataTable to convert</param>
	''' <remarks>
	''' </remarks>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_TrainingSchedule)
		If dt.Rows.Count = 0 Then Return Nothing
		Dim t_trainingscheduleCollection As New List(Of t_TrainingSchedule)
		Dim tmp As New t_TrainingSchedule
		Dim pis As PropertyInfo() = tmp.GetType.GetProperties
		Dim dr As DataRow
		For Each dr In dt.Rows
			tmp = New t_TrainingSchedule
			For Each pi As PropertyInfo In pis
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(tmp, Nothing, Nothing)
				Else
					pi.SetValue(tmp, dr(pi.Name), Nothing)
				End If
			Next
			t_trainingscheduleCollection.Add(tmp)
		Next
		tmp = Nothing
		pis = Nothing
		Return t_trainingscheduleCollection
	End Function

    ''' <summary>
	''' Creates a System.Data.DataTable from a List(Of t_TrainingSchedule).
	''' </summary>
	''' <param name="t_trainingscheduleList">List(Of t_TrainingSchedule) to convert</param>
	''' <remarks>
	''' </remarks>
	Public Shared Function ToDataTable(ByVal t_trainingscheduleList As List(Of t_TrainingSchedule)) As DataTable
		If t_trainingscheduleList.Count = 0 Then Return Nothing
		Dim pis As PropertyInfo() = t_trainingscheduleList(0).GetType.GetProperties
		Dim dt As New DataTable
		Dim dr As DataRow
		Dim i As Integer = 0
		While i < pis.Length
			Dim pi As PropertyInfo = pis(i)
			If pi.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
			i = i + 1
		End While
		i = 0
		While i < t_trainingscheduleList.Count
			Dim tmp As t_TrainingSchedule = t_trainingscheduleList(i)
			dr = dt.NewRow()
			Dim j As Integer = 0
			While j < pis.Length
				Dim pi As PropertyInfo = pis(j)
				If pi.GetValue(tmp, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(tmp, Nothing)
				End If
				j = j + 1
			End While
			dt.Rows.Add(dr)
			tmp = Nothing
			i = i + 1
		End While
		dr = Nothing
		pis = Nothing
		Return dt
	End Function
#End Region
#End Region
End Class
End Namespace
