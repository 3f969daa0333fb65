Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer

    ''' <summary>
    ''' Maps rows of the p_Schedule table to and from Pelravia.Bank.Model.p_Schedule objects through
    ''' shared, stateless methods that build SQL text at run time. Every Insert, Update and Delete
    ''' overload forwards to one full overload, which takes an optional DbTransaction and an
    ''' optional connection-string name, picks a database, adds parameters, executes, and closes the
    ''' connection only when no transaction was passed. Retrieve runs a select with optional raw
    ''' criteria and hands the open reader to BuildList, which turns each row into an object.
    ''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflecting over the
    ''' model's public properties, so column names must match property names.
    ''' </summary>
    Public Class p_ScheduleDalc

        ''' <summary>
        ''' Forwards to the full Insert with no transaction and the default connection name; Nothing
        ''' for the ByRef id makes VB pass a temporary, so the generated key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, Nothing, String.Empty, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal connectionStringName As String)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, Nothing, connectionStringName, Nothing)
        End Sub
        ''' <summary>
        ''' Use this form, or one of the others that takes ScheduleId, when the caller needs the
        ''' identity value the database assigned to the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByRef ScheduleId As Integer)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, Nothing, String.Empty, ScheduleId)
        End Sub
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal connectionStringName As String, ByRef ScheduleId As Integer)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, Nothing, connectionStringName, ScheduleId)
        End Sub
        ''' <summary>
        ''' Forms that take a DbTransaction run on that transaction's connection and leave it open,
        ''' so the caller can commit or roll back several statements together.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction, ByRef ScheduleId As Integer)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, transaction, String.Empty, ScheduleId)
        End Sub
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, transaction, connectionStringName, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction)
            Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Insert(p_schedule, transaction, String.Empty, Nothing)
        End Sub
        ''' <summary>
        ''' Builds one parameterised INSERT for all nine data columns, runs it with ExecuteScalar,
        ''' and writes the identity returned by the trailing select into ScheduleId; ScheduleId
        ''' itself is not sent, so the table is expected to generate it.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ScheduleId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; any other
            ' name must exist in configuration for DatabaseFactory to build the database.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As String = String.Empty
            Dim dbCommand As DbCommand = Nothing
            Dim paramValue As Object
            Dim sqlCommandBuilder As New System.Text.StringBuilder
            ' The column list and the placeholder list must stay in the same order and length,
            ' because SQL pairs them by position, not by name.
            sqlCommandBuilder.Append("insert into p_Schedule(")
            'Add all columns
            sqlCommandBuilder.Append("[Code], [Name], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            'End of insert verb field list
            sqlCommandBuilder.Append(") values( ")
            'Add all params
            sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("Code"))
            ' BuildParameterName adds the provider's parameter prefix, so with a SQL Server
            ' database "Name" becomes "@Name"; the same call is used when adding each parameter,
            ' which keeps placeholder and parameter names identical.
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            'End of values 
            sqlCommandBuilder.Append(")")
            ' scope_identity() returns the identity created by this insert in the same scope, so
            ' triggers that insert into other tables do not change the value read back.
            sqlCommandBuilder.Append(" select scope_identity()")

            sqlCommand = sqlCommandBuilder.ToString()
            ' The text contains only placeholders, no values, so every value reaches the server as
            ' a typed parameter.
            dbCommand = db.GetSqlStringCommand(sqlCommand)
            'build parameters and assign values from the business object

            If p_schedule.Code IsNot Nothing Then
                paramValue = p_schedule.Code
            Else
                paramValue = DBNull.Value
            End If
            ' A property that is Nothing is sent as DBNull, so the column gets NULL instead of the
            ' call failing on a missing parameter value.
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, paramValue)


            If p_schedule.Name IsNot Nothing Then
                paramValue = p_schedule.Name
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, paramValue)


            ' Unlike Update, Insert has no Integer.MinValue rule here: a SeqNo of Integer.MinValue
            ' is stored as that number, not as NULL.
            If p_schedule.SeqNo IsNot Nothing Then
                paramValue = p_schedule.SeqNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, paramValue)


            If p_schedule.Remarks IsNot Nothing Then
                paramValue = p_schedule.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)


            If p_schedule.Status IsNot Nothing Then
                paramValue = p_schedule.Status
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, paramValue)


            If p_schedule.CreatedBy IsNot Nothing Then
                paramValue = p_schedule.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


            ' The same holds for the date columns: DateTime.MinValue is sent as a date value here,
            ' while Update turns it into NULL.
            If p_schedule.CreatedOn IsNot Nothing Then
                paramValue = p_schedule.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


            If p_schedule.LastModifiedBy IsNot Nothing Then
                paramValue = p_schedule.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)


            If p_schedule.LastModifiedOn IsNot Nothing Then
                paramValue = p_schedule.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            'GetSQLStringCommand for Insert Statement would NOT have a where clause.
            'execute the command
            Try
                ' With no transaction the library opens and closes its own connection; with one,
                ' the command joins the transaction's open connection.
                If transaction Is Nothing Then
                    ' scope_identity() yields a decimal, so CInt converts it; an identity above
                    ' Integer.MaxValue would make this conversion throw.
                    ScheduleId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ScheduleId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                ' The close is skipped when a transaction was supplied, because that connection
                ' belongs to the caller and closing it would end the transaction's work.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso _
                        dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
        ''' <summary>
        ''' Update overloads without criteria match the row by p_schedule.ScheduleId; Nothing for
        ''' criteria and an empty connection name select the key lookup and the default database.
        ''' </summary>
        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Update(p_schedule, Nothing, Nothing, String.Empty)
        End Function


        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Update(p_schedule, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Update(p_schedule, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria overloads pass a WHERE condition as raw SQL text, which replaces the key match
        ''' and may touch any number of rows.
        ''' </summary>
        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal criteria As String) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Update(p_schedule, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Update(p_schedule, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Update(p_schedule, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates only the columns whose properties are not Nothing and returns the number of rows
        ''' affected; Nothing means leave the column as it is, while Integer.MinValue or
        ''' DateTime.MinValue on a nullable numeric or date property means write NULL.
        ''' </summary>
        Public Shared Function Update(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As String
            Dim dbCommand As DbCommand
            Dim setClause As New StringBuilder
            Dim whereClause As New StringBuilder
            ' Each non-Nothing property adds "Column = placeholder", and a comma goes in only when
            ' the clause already holds text, so the list never starts or ends with a comma.
            If p_schedule.Code IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                ' String columns have no sentinel, so Code, Name and Remarks can be changed but
                ' never set to NULL through this method.
                setClause.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If
            If p_schedule.Name IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If p_schedule.SeqNo IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
            End If
            If p_schedule.Remarks IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If p_schedule.Status IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If p_schedule.CreatedBy IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_schedule.CreatedOn IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_schedule.LastModifiedBy IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_schedule.LastModifiedOn IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If Not String.IsNullOrEmpty(setClause.ToString) Then setClause.Append(", ")
                setClause.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' When every property is Nothing there is nothing to set; returning 0 here avoids
            ' sending an UPDATE with an empty SET list, which would be invalid SQL.
            If setClause.Length = 0 Then
                Return 0
            End If

            ' begin build the where clause
            If String.IsNullOrEmpty(criteria) Then
                ' For example, with only Name and Status set and no criteria, the statement
                ' becomes "update p_Schedule set Name = @Name, Status = @Status  where  ScheduleId
                ' = @ScheduleId" on SQL Server.
                whereClause.AppendFormat("  where  ScheduleId = {0}", db.BuildParameterName("ScheduleId"))
            Else
                ' The criteria text is placed after WHERE exactly as given; it may use no
                ' placeholders, because the only parameters added are the SET values.
                whereClause.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = "update p_Schedule set " & setClause.ToString & whereClause.ToString

            ' Parameters below are added under the same Nothing checks as the SET clause, so each
            ' placeholder has exactly one matching parameter and none are left over.
            dbCommand = db.GetSqlStringCommand(sqlCommand)
            ' build parameters and assign values from the business object
            If p_schedule.Code IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_schedule.Code)
            End If
            ' String values are passed directly; an empty string is not Nothing, so it is written
            ' as an empty string, not as NULL.
            If p_schedule.Name IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_schedule.Name)
            End If
            ' Integer.MinValue acts as an explicit "clear this column" marker: a SeqNo of
            ' Integer.MinValue sends DBNull, any other value is sent as the number.
            If p_schedule.SeqNo IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If (p_schedule.SeqNo.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_schedule.SeqNo)
                End If
            End If
            If p_schedule.Remarks IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_schedule.Remarks)
            End If
            If p_schedule.Status IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If (p_schedule.Status.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_schedule.Status)
                End If
            End If
            If p_schedule.CreatedBy IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If (p_schedule.CreatedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_schedule.CreatedBy)
                End If
            End If
            ' DateTime.MinValue plays the same role for dates: a CreatedOn equal to
            ' DateTime.MinValue writes NULL, any other date is written as is.
            If p_schedule.CreatedOn IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If (p_schedule.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_schedule.CreatedOn)
                End If
            End If
            If p_schedule.LastModifiedBy IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If (p_schedule.LastModifiedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_schedule.LastModifiedBy)
                End If
            End If
            If p_schedule.LastModifiedOn IsNot Nothing Then
                'checking whether to pass a column into update command which is set to null i.e. intentionally setting to null by user
                If (p_schedule.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_schedule.LastModifiedOn)
                End If
            End If
            ' The ScheduleId parameter is added only in the key case, since only then does the
            ' WHERE text contain its placeholder.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ScheduleId"), DbType.Int32, p_schedule.ScheduleId)
            End If
            ' rowsAffected is what ExecuteNonQuery reports; 0 means no row matched the key or
            ' criteria, and it is returned to the caller unchanged.
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                ' As in Insert, the connection is closed here only when no transaction owns it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Key-based Delete overloads read ScheduleId from p_schedule; only ScheduleId is used, the
        ''' other properties are ignored.
        ''' </summary>
        Public Shared Function Delete(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Delete(p_schedule, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Delete(p_schedule, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Delete(p_schedule, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based overloads pass Nothing for p_schedule, which is fine because the object
        ''' is read only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes either the row whose ScheduleId matches p_schedule or every row matching
        ''' criteria, and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal p_schedule As Pelravia.Bank.Model.p_Schedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As String
            Dim dbCommand As DbCommand
            Dim whereClause As New StringBuilder
            whereClause.AppendFormat("delete from p_Schedule")
            ' For example, ScheduleId 7 with no criteria gives "delete from p_Schedule where
            ' ScheduleId =  @ScheduleId" with @ScheduleId set to 7 on SQL Server.
            If String.IsNullOrEmpty(criteria) Then
                whereClause.AppendFormat(" where ScheduleId =  {0}", db.BuildParameterName("ScheduleId"))
            Else
                ' The criteria text is used as the whole condition, so criteria such as "Status =
                ' 0" deletes every row with that status.
                whereClause.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = whereClause.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)
            ' The key parameter is bound only when the key placeholder was written into the
            ' statement, which keeps the SQL and the parameter list in step.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ScheduleId"), DbType.Int32, p_schedule.ScheduleId)
            End If
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is left open when a transaction was passed, because the caller
                ' still owns it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso _
                        dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            ' A count of 0 means nothing matched, and no error is raised for that case.
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Runs "select * from p_Schedule", adding " where " and the criteria text when criteria is
        ''' not empty, and returns one object per row; empty criteria return the whole table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.p_Schedule)
            Dim sqlCommand As String = "select * from p_Schedule"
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
                ' The reader is read to the end inside BuildList before the Finally block runs, so
                ' closing it afterwards does not cut the list short.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw (ex)
            Finally
                ' Closing the reader also lets the library release the connection it opened for
                ' ExecuteReader.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' With empty criteria and the default connection, this returns every row in p_Schedule.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.p_Schedule)
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Criteria go in as raw SQL after WHERE, for example "Code = 'A1'" gives "select * from
        ''' p_Schedule where Code = 'A1'".
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.p_Schedule)
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Builds the criteria from the key: scheduleid 42 gives "select * from p_Schedule where
        ''' ScheduleId = 42". The value is an Integer, so the formatted text is always a plain
        ''' number.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal scheduleid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_Schedule
            Dim l_p_ScheduleList As List(Of Pelravia.Bank.Model.p_Schedule) = Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.Retrieve(String.Format("ScheduleId = {0}", scheduleid), connectionStringName)
            ' No matching row gives Nothing rather than an empty object, so callers must check for
            ' Nothing before use.
            If l_p_ScheduleList.Count = 0 Then
                Return Nothing
            End If
            ' Only the first row is returned; if the criteria matched more rows, the others are
            ' dropped.
            Return l_p_ScheduleList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal scheduleid As Integer) As Pelravia.Bank.Model.p_Schedule
            Return Pelravia.Bank.DataAccessLayer.p_ScheduleDalc.RetrieveByKey(scheduleid, String.Empty)
        End Function


        ''' <summary>
        ''' Reads every remaining row from the reader and copies each named column into a new
        ''' p_Schedule; it returns an empty list, not Nothing, when there are no rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.p_Schedule)
            Dim l_p_scheduleList As List(Of Pelravia.Bank.Model.p_Schedule) = New List(Of Pelravia.Bank.Model.p_Schedule)
            While dataReader.Read()
                Dim l_p_schedule As Pelravia.Bank.Model.p_Schedule = New Pelravia.Bank.Model.p_Schedule
                ' A NULL column leaves its property at the default of a new object, so nullable
                ' properties stay Nothing; each column named here must exist in the result set, or
                ' the reader's indexer throws.
                If Not (IsDBNull(dataReader("ScheduleId"))) Then
                    l_p_schedule.ScheduleId = CInt(dataReader("ScheduleId"))
                End If
                If Not (IsDBNull(dataReader("Code"))) Then
                    l_p_schedule.Code = CType(dataReader("Code"), String)
                End If
                If Not (IsDBNull(dataReader("Name"))) Then
                    l_p_schedule.Name = CType(dataReader("Name"), String)
                End If
                If Not (IsDBNull(dataReader("SeqNo"))) Then
                    ' CInt and CType convert the provider values; a column whose stored type
                    ' cannot convert to the property type will throw here.
                    l_p_schedule.SeqNo = CInt(dataReader("SeqNo"))
                End If
                If Not (IsDBNull(dataReader("Remarks"))) Then
                    l_p_schedule.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not (IsDBNull(dataReader("Status"))) Then
                    l_p_schedule.Status = CInt(dataReader("Status"))
                End If
                If Not (IsDBNull(dataReader("CreatedBy"))) Then
                    l_p_schedule.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not (IsDBNull(dataReader("CreatedOn"))) Then
                    l_p_schedule.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                    l_p_schedule.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                    l_p_schedule.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                l_p_scheduleList.Add(l_p_schedule)
            End While
            Return l_p_scheduleList
        End Function


        ''' <summary>
        ''' Builds one p_Schedule per DataTable row by setting each public property from the column
        ''' of the same name; it returns Nothing, not an empty list, for a table without rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.p_Schedule)
            Dim rowNumber As Integer
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim l_p_scheduleList As List(Of Pelravia.Bank.Model.p_Schedule) = New List(Of Pelravia.Bank.Model.p_Schedule)
                Dim p_schedule As Pelravia.Bank.Model.p_Schedule = New Pelravia.Bank.Model.p_Schedule
                ' The property list is read once from a throwaway instance and reused for every
                ' row, since all rows map to the same type.
                Dim properties() As PropertyInfo = p_schedule.[GetType]().GetProperties()
                For rowNumber = 0 To dt.Rows.Count - 1
                    Dim row As DataRow = dt.Rows(rowNumber)
                    ' A new object per row is required; reusing one instance would leave every
                    ' list entry pointing at the last row's values.
                    p_schedule = New Pelravia.Bank.Model.p_Schedule
                    ' Every public property must have a column with the same name in the table, or
                    ' the DataRow indexer throws; this includes ScheduleId and any other
                    ' properties the model defines.
                    For Each pro As PropertyInfo In properties

                        ' DBNull becomes Nothing so nullable properties read as unset; non-null
                        ' values are assigned as they are, so the column type must be assignable
                        ' to the property type.
                        If (row(pro.Name) Is System.DBNull.Value) Then
                            pro.SetValue(p_schedule, Nothing, Nothing)
                        Else
                            pro.SetValue(p_schedule, row(pro.Name), Nothing)
                        End If


                    Next
                    l_p_scheduleList.Add(p_schedule)
                Next
                ' Clearing these locals does not change the returned list, which holds its own
                ' references to the objects.
                p_schedule = Nothing
                properties = Nothing
                Return l_p_scheduleList
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first element's type and
        ''' one row per list item; an empty list returns Nothing instead of an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_scheduleList As List(Of Pelravia.Bank.Model.p_Schedule)) As DataTable
            '***************************************
            ' TO REMOVE OR SUPPRESS COMPILER WARNING SET VARIABLE TO NOTHING
            ' IF GETTING COMPILER FOR COLUMNS NOT INITIALIZED AND COLUMNS LENGTH 0 SAY 0 
            '***************************************
            Dim row As DataRow
            If p_scheduleList.Count = 0 Then
                Return Nothing
            Else
                ' The columns come from the first item's runtime type, so every item in the list
                ' is expected to expose the same properties.
                Dim properties() As PropertyInfo = p_scheduleList(0).GetType().GetProperties()
                Dim table As New DataTable
                Dim counter As Integer = 0
                While counter < properties.Length
                    Dim pro As PropertyInfo = properties(counter)
                    ' DataColumn cannot use a Nullable type, so the inner type is taken from the
                    ' type name: "System.Nullable`1[System.Int32]" is cut from its "[" to
                    ' "[System.Int32]", then the brackets are removed, leaving "System.Int32" for
                    ' Type.GetType, which here does not throw and ignores case.
                    If pro.PropertyType.IsGenericType Then ' IsGenericType Data Type check
                        table.Columns.Add(New DataColumn(pro.Name, Type.GetType(pro.PropertyType.ToString.Substring(pro.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        table.Columns.Add(New DataColumn(pro.Name, pro.PropertyType))
                    End If
                    counter = counter + 1
                End While
                counter = 0
                While counter < p_scheduleList.Count
                    Dim p_schedule As Pelravia.Bank.Model.p_Schedule = p_scheduleList(counter)
                    row = table.NewRow()
                    For Each pro As PropertyInfo In properties

                        ' Nothing becomes DBNull, since a DataRow holds DBNull for missing values;
                        ' other values go into the column created from the same property.
                        If (pro.GetValue(p_schedule, Nothing) Is Nothing) Then
                            row(pro.Name) = DBNull.Value
                        Else
                            row(pro.Name) = pro.GetValue(p_schedule, Nothing)
                        End If


                    Next
                    ' Rows are added in list order, so row index n in the table matches item n in
                    ' the list.
                    table.Rows.Add(row)
                    counter = counter + 1
                End While
                row = Nothing
                properties = Nothing
                Return table
            End If
        End Function

    End Class

End Namespace
