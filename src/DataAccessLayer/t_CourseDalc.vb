Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

#Region "t_CourseDalc.vb"

''' <summary>
''' Maps t_Course objects to rows of the t_Course table and back, using an Enterprise Library
''' Database for insert, partial update, delete and select. Each family of shorter overloads fills
''' in the arguments it lacks and forwards to one full overload. Each full overload creates its own
''' Database from the given connection string name, or from ConfigManager.ConnectionStringName when
''' that name is empty. With a transaction, the command runs on it and the connection is left to the
''' caller; without one, any connection still open on the command is closed afterwards. Select
''' results go through BuildList, while ToListOfObjects and ToDataTable convert between DataTable
''' rows and course lists by reflection.
''' </summary>
Public Class t_CourseDalc

#Region "Insert Function"
    ''' <summary>
    ''' Inserts on the default database, with no transaction, and drops the generated key. Each of
    ''' the seven shorter Insert overloads fills the missing arguments with Nothing, String.Empty or
    ''' a local CourseId and forwards to the four-argument Insert.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_course As t_Course)
        Dim CourseId As Integer = 0
        Insert(t_course, Nothing, String.Empty, CourseId)
    End Sub

    Public Shared Sub Insert(ByVal t_course As t_Course, ByVal connectionStringName As String)
        Dim CourseId As Integer = 0
        Insert(t_course, Nothing, connectionStringName, CourseId)
    End Sub

    ''' <summary>
    ''' Only the overloads with a ByRef CourseId let the caller see the identity value the database
    ''' assigned; the others pass a local variable that is dropped on return.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_course As t_Course, ByRef CourseId As Integer)
        Insert(t_course, Nothing, String.Empty, CourseId)
    End Sub

    Public Shared Sub Insert(ByVal t_course As t_Course, ByVal connectionStringName As String, ByRef CourseId As Integer)
        Insert(t_course, Nothing, connectionStringName, CourseId)
    End Sub

    Public Shared Sub Insert(ByVal t_course As t_Course, ByVal transaction As DbTransaction, ByRef CourseId As Integer)
        Insert(t_course, transaction, String.Empty, CourseId)
    End Sub

    Public Shared Sub Insert(ByVal t_course As t_Course, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim CourseId As Integer = 0
        Insert(t_course, transaction, connectionStringName, CourseId)
    End Sub

    Public Shared Sub Insert(ByVal t_course As t_Course, ByVal transaction As DbTransaction)
        Dim CourseId As Integer = 0
        Insert(t_course, transaction, String.Empty, CourseId)
    End Sub

    ''' <summary>
    ''' Builds one parameterized insert for the eleven data columns, runs it and writes the new key
    ''' into CourseId. CourseId is not in the column list, so the database supplies it. An empty or
    ''' Nothing connectionStringName selects ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_course As t_Course, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CourseId As Integer)
        Dim db As Database

        'Get the database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim paramValue As Object

        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into t_Course(")
        sqlCommand.Append("[Code], [Name], [ShortName], [CourseTypeId], [Status], [StatusDate], [IsSysEntry], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' Each placeholder comes from BuildParameterName, which on SQL Server yields names such as
        ' @Code. The placeholders must follow the same order as the column list above, because
        ' values are matched by position.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ShortName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CourseTypeId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Status"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("StatusDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsSysEntry"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' The trailing select runs in the same batch and scope as the insert. ExecuteScalar below
        ' therefore returns the identity generated by this insert, not one produced by a trigger
        ' or another session.
        sqlCommand.Append(" select scope_identity()")
        command = db.GetSqlStringCommand(sqlCommand.ToString)

        ' A property left as Nothing is sent as DBNull. Because the column is still named in the
        ' insert, it receives NULL rather than any column default.
        If (Not t_course.Code Is Nothing) Then
            paramValue = t_course.Code
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Code"), DbType.String, paramValue)

        If (Not t_course.Name Is Nothing) Then
            paramValue = t_course.Name
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Name"), DbType.String, paramValue)

        If (Not t_course.ShortName Is Nothing) Then
            paramValue = t_course.ShortName
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ShortName"), DbType.String, paramValue)

        ' Integer properties are written exactly as they are. Unlike Update, Integer.MinValue is
        ' not turned into NULL here.
        If (Not t_course.CourseTypeId Is Nothing) Then
            paramValue = t_course.CourseTypeId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CourseTypeId"), DbType.Int32, paramValue)

        If (Not t_course.Status Is Nothing) Then
            paramValue = t_course.Status
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Status"), DbType.Int32, paramValue)

        ' Dates are sent as NULL both when Nothing and when equal to DateTime.MinValue (year 1). A
        ' SqlClient DbType.DateTime parameter cannot carry dates before 1753.
        If (Not t_course.StatusDate Is Nothing AndAlso t_course.StatusDate.Value <> DateTime.MinValue) Then
            paramValue = t_course.StatusDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("StatusDate"), DbType.DateTime, paramValue)

        If (Not t_course.IsSysEntry Is Nothing) Then
            paramValue = t_course.IsSysEntry
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("IsSysEntry"), DbType.Boolean, paramValue)

        If (Not t_course.CreatedBy Is Nothing) Then
            paramValue = t_course.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If (Not t_course.CreatedOn Is Nothing AndAlso t_course.CreatedOn.Value <> DateTime.MinValue) Then
            paramValue = t_course.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If (Not t_course.LastModifiedBy Is Nothing) Then
            paramValue = t_course.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If (Not t_course.LastModifiedOn Is Nothing AndAlso t_course.LastModifiedOn.Value <> DateTime.MinValue) Then
            paramValue = t_course.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try

            If (transaction Is Nothing) Then
                ' ExecuteScalar returns the first column of the first row, here the scope_identity
                ' value. SQL Server types it as numeric, and CInt turns it into an Integer.
                CourseId = CInt(db.ExecuteScalar(command))
            Else
                CourseId = CInt(db.ExecuteScalar(command, transaction))
            End If

        Catch exception As Exception
            Throw exception
        Finally

            ' Cleanup runs only when no transaction was given. A transaction's connection belongs
            ' to the caller, who must commit or roll back and close it.
            If (transaction Is Nothing) Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub
#End Region


#Region "Update Function"
    ''' <summary>
    ''' Updates by primary key on the default database. Each of the six shorter Update overloads
    ''' forwards to the four-argument form, using Nothing for a missing criteria or transaction and
    ''' String.Empty for the connection name.
    ''' </summary>
    Public Shared Function Update(ByVal t_course As t_Course) As Integer
        Update = Update(t_course, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal t_course As t_Course, ByVal transaction As DbTransaction) As Integer
        Update = Update(t_course, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal t_course As t_Course, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(t_course, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' A non-empty criteria replaces the CourseId key filter. t_course then only supplies the
    ''' values to set, and those same values are written to every matching row.
    ''' </summary>
    Public Shared Function Update(ByVal t_course As t_Course, ByVal criteria As String) As Integer
        Update = Update(t_course, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal t_course As t_Course, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(t_course, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal t_course As t_Course, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Update = Update(t_course, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial update in which only properties that are not Nothing become SET clauses, so
    ''' Nothing means leave this column unchanged. Returns the affected-row count the database
    ''' reports, or 0 without any database call when no property is set.
    ''' </summary>
    Public Shared Function Update(ByVal t_course As t_Course, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        'Get the database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim sqlCommand As New StringBuilder

        ' The comma is added only once some clause already exists, so the first clause has no
        ' leading separator. For example, with Name and Status set the list reads Name = @Name,
        ' Status = @Status.
        If (Not t_course.Code Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If

        If (Not t_course.Name Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If (Not t_course.ShortName Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ShortName = {0}", db.BuildParameterName("ShortName"))
        End If

        If (Not t_course.CourseTypeId Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CourseTypeId = {0}", db.BuildParameterName("CourseTypeId"))
        End If

        If (Not t_course.Status Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If

        ' A date clause is added for any non-Nothing date, including DateTime.MinValue. The
        ' parameter step below turns that value into NULL.
        If (Not t_course.StatusDate Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("StatusDate = {0}", db.BuildParameterName("StatusDate"))
        End If

        If (Not t_course.IsSysEntry Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsSysEntry = {0}", db.BuildParameterName("IsSysEntry"))
        End If

        If (Not t_course.CreatedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If (Not t_course.CreatedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If (Not t_course.LastModifiedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If (Not t_course.LastModifiedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' With an empty SET list no valid statement can be built, so 0 is returned and the
        ' database is never called.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the row is chosen by t_course.CourseId. Otherwise criteria is appended
        ' as raw SQL after where, so it must be a complete predicate over t_Course columns; no
        ' parameters are added for it.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  CourseId = {0}", db.BuildParameterName("CourseId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is inserted last so that the emptiness check above sees only the SET
        ' list. For Name and Status the final text is update t_Course set Name = @Name, Status =
        ' @Status  where  CourseId = @CourseId.
        sqlCommand.Insert(0, "update t_Course set ")

        command = db.GetSqlStringCommand(sqlCommand.ToString)

        ' Parameters are added under exactly the same conditions as their SET clauses, so every
        ' placeholder in the text has one matching value.
        If (Not t_course.Code Is Nothing) Then
            db.AddInParameter(command, db.BuildParameterName("Code"), DbType.String, t_course.Code)
        End If

        If (Not t_course.Name Is Nothing) Then
            db.AddInParameter(command, db.BuildParameterName("Name"), DbType.String, t_course.Name)
        End If

        If (Not t_course.ShortName Is Nothing) Then
            db.AddInParameter(command, db.BuildParameterName("ShortName"), DbType.String, t_course.ShortName)
        End If

        ' Integer.MinValue marks a column to be cleared to NULL: Nothing skips the column, while
        ' Integer.MinValue writes NULL. For example, CourseTypeId = Integer.MinValue produces the
        ' clause CourseTypeId = @CourseTypeId, bound to DBNull.
        If (Not t_course.CourseTypeId Is Nothing) Then
            If (t_course.CourseTypeId.Value = Integer.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CourseTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CourseTypeId"), DbType.Int32, t_course.CourseTypeId)
            End If
        End If

        If (Not t_course.Status Is Nothing) Then
            If (t_course.Status.Value = Integer.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Status"), DbType.Int32, t_course.Status)
            End If
        End If

        ' In the same way, DateTime.MinValue clears a date column to NULL.
        If (Not t_course.StatusDate Is Nothing) Then
            If (t_course.StatusDate.Value = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("StatusDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("StatusDate"), DbType.DateTime, t_course.StatusDate)
            End If
        End If

        ' IsSysEntry and the string columns have no NULL marker. This method can change them but
        ' cannot clear them to NULL.
        If (Not t_course.IsSysEntry Is Nothing) Then
            db.AddInParameter(command, db.BuildParameterName("IsSysEntry"), DbType.Boolean, t_course.IsSysEntry)
        End If

        If (Not t_course.CreatedBy Is Nothing) Then
            If (t_course.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, t_course.CreatedBy)
            End If
        End If

        If (Not t_course.CreatedOn Is Nothing) Then
            If (t_course.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_course.CreatedOn)
            End If
        End If

        If (Not t_course.LastModifiedBy Is Nothing) Then
            If (t_course.LastModifiedBy.Value = Integer.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_course.LastModifiedBy)
            End If
        End If

        If (Not t_course.LastModifiedOn Is Nothing) Then
            If (t_course.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_course.LastModifiedOn)
            End If
        End If


        ' The key parameter is bound only when the default where clause refers to it. In that case
        ' t_course.CourseId must hold the key of the row to change.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(command, db.BuildParameterName("CourseId"), DbType.Int32, t_course.CourseId)
        End If
        Try
            If (transaction Is Nothing) Then
                ' ExecuteNonQuery returns the affected-row count. The Finally block still runs
                ' after this Return.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If

        Catch exception As Exception
            Throw exception
        Finally

            If (transaction Is Nothing) Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
#End Region


#Region "Delete Function"
    ''' <summary>
    ''' Deletes the row whose CourseId matches t_course. Each of the six shorter Delete overloads
    ''' forwards to the four-argument form, passing Nothing for whatever it lacks.
    ''' </summary>
    Public Shared Function Delete(ByVal t_course As t_Course) As Integer
        Delete = Delete(t_course, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal t_course As t_Course, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(t_course, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal t_course As t_Course, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(t_course, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing as t_course. They rely on criteria being non-empty,
    ''' because the key path reads CourseId from t_course.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes either the single row whose CourseId equals t_course.CourseId, or every row matching
    ''' criteria appended as raw SQL after where. Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal t_course As t_Course, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        'Get the database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from t_Course")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where CourseId =  {0}", db.BuildParameterName("CourseId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        command = db.GetSqlStringCommand(sqlCommand.ToString)
        ' The key parameter is bound only on the key path, matching the placeholder added to the
        ' text above.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(command, db.BuildParameterName("CourseId"), DbType.Int32, t_course.CourseId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch exception As Exception
            Throw exception
        Finally

            If (transaction Is Nothing) Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
#End Region


#Region "Retrieve Function"
    ''' <summary>
    ''' Returns t_Course rows as a list. A non-empty criteria is appended as raw SQL after where,
    ''' and an empty or Nothing criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_Course)
        Dim db As Database
        Dim dataReader As IDataReader
        Dim sqlCommand As String = "select * from t_Course"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        'Get the database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dataReader = Nothing

        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            ' BuildList reads the reader to the end before the Finally block closes it. The
            ' returned list therefore holds plain objects that need no open reader.
            Return BuildList(dataReader)
        Catch exception As Exception
            Throw exception
        Finally

            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If

        End Try

    End Function

    Public Shared Function Retrieve() As List(Of t_Course)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_Course)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Finds one course by formatting the key into criteria; for example, courseid 42 gives select
    ''' * from t_Course where CourseId = 42. Returns Nothing when no row matches, otherwise the
    ''' first row of the list.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal courseid As Integer, ByVal connectionStringName As String) As t_Course
        Dim t_courseList As List(Of t_Course)

        t_courseList = Retrieve(String.Format("CourseId = {0}", courseid), connectionStringName)

        If (t_courseList.Count = 0) Then
            Return Nothing
        End If

        Return t_courseList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal courseid As Integer) As t_Course
        RetrieveByKey = RetrieveByKey(courseid, String.Empty)
    End Function
#End Region


    ''' <summary>
    ''' Maps each reader row to a new t_Course by column name, so all twelve named columns must
    ''' exist in the result; select * supplies them. A DBNull column leaves that property as a new
    ''' t_Course has it. An empty result gives an empty list, never Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of t_Course)
        Dim t_courseList As New List(Of t_Course)
        Dim t_course As t_Course

        While (dataReader.Read())
            t_course = New t_Course()
            If (Not (IsDBNull(dataReader("CourseId")))) Then
                t_course.CourseId = CType(dataReader("CourseId"), Integer)
            End If
            If (Not (IsDBNull(dataReader("Code")))) Then
                t_course.Code = CType(dataReader("Code"), String)
            End If
            If (Not (IsDBNull(dataReader("Name")))) Then
                t_course.Name = CType(dataReader("Name"), String)
            End If
            If (Not (IsDBNull(dataReader("ShortName")))) Then
                t_course.ShortName = CType(dataReader("ShortName"), String)
            End If
            If (Not (IsDBNull(dataReader("CourseTypeId")))) Then
                t_course.CourseTypeId = CType(dataReader("CourseTypeId"), Integer)
            End If
            If (Not (IsDBNull(dataReader("Status")))) Then
                t_course.Status = CType(dataReader("Status"), Integer)
            End If
            If (Not (IsDBNull(dataReader("StatusDate")))) Then
                t_course.StatusDate = CType(dataReader("StatusDate"), Date)
            End If
            If (Not (IsDBNull(dataReader("IsSysEntry")))) Then
                t_course.IsSysEntry = CType(dataReader("IsSysEntry"), Boolean)
            End If
            If (Not (IsDBNull(dataReader("CreatedBy")))) Then
                t_course.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If (Not (IsDBNull(dataReader("CreatedOn")))) Then
                t_course.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If
            If (Not (IsDBNull(dataReader("LastModifiedBy")))) Then
                t_course.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If (Not (IsDBNull(dataReader("LastModifiedOn")))) Then
                t_course.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If

            t_courseList.Add(t_course)

        End While

        BuildList = t_courseList

    End Function

    ''' <summary>
    ''' Converts a DataTable back to courses by reflection, filling every public property of
    ''' t_Course from the column of the same name. Every property needs a matching column, and each
    ''' non-null value must be assignable to its property by SetValue. Returns Nothing, not an empty
    ''' list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_Course)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim t_courseList As New List(Of t_Course)
        Dim t_course As New t_Course()
        ' The property list is read once and reused for every row.
        Dim properties() As PropertyInfo = t_course.GetType().GetProperties()
        Dim dr As DataRow
        Dim pi As PropertyInfo
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            t_course = New t_Course()
            For Each pi In properties
                ' DBNull cells are assigned as Nothing, which leaves a nullable property without a
                ' value.
                If (dr(pi.Name) Is DBNull.Value) Then
                    pi.SetValue(t_course, Nothing, Nothing)
                Else
                    pi.SetValue(t_course, dr(pi.Name), Nothing)
                End If
            Next
            t_courseList.Add(t_course)
        Next
        t_course = Nothing
        properties = Nothing
        ToListOfObjects = t_courseList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's runtime type and
    ''' one row per course. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal t_courseList As List(Of t_Course)) As DataTable
        If t_courseList.Count = 0 Then Return Nothing
        Dim properties() As PropertyInfo = t_courseList.Item(0).[GetType]().GetProperties()

        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < properties.Length
            Dim [property] As PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so a generic property type is reduced to
            ' its type argument by text. System.Nullable`1[System.Int32] becomes [System.Int32]
            ' after Substring and System.Int32 once the brackets are removed. Type.GetType then
            ' resolves that name case-insensitively without throwing.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        i = 0
        While i < t_courseList.Count
            Dim t_course As t_Course = t_courseList.Item(i)
            dr = dt.NewRow()
            ' Cells are filled by property name, so they land in the columns created above. A
            ' property value of Nothing is stored as DBNull.Value, the DataTable marker for a
            ' missing value.
            For Each [property] As PropertyInfo In properties

                If [property].GetValue(t_course, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(t_course, Nothing)
                End If

            Next
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        properties = Nothing
        ToDataTable = dt
    End Function

End Class

#End Region

End Namespace
