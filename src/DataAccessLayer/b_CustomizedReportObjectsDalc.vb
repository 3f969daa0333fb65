Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports Pelravia.Bank.Model
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Namespace DataAccessLayer

''' <summary>
''' This class is used to nclude b_CustomizedReportObjects object.
''' </summary>
''' <CreateDate>2009-03-30</CreateDate>
Public Class b_CustomizedReportObjectsDalc

    ''' <summary>
    ''' Insert b_CustomizedReportObjects records.
    ''' </summary>
    ''' <param name="b_customizedreportobjects"></param>
    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects)
        ' Passes no transaction and an empty connection name, so the default connection named by
        ' ConfigManager is used; the literal Nothing for the ByRef Integer goes into a temporary
        ' 0, so the new identity is computed but never reaches the caller.
        Insert(b_customizedreportobjects, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Same as the one-argument form but against the named connection string; the generated
    ''' identity is dropped in the same way.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, ByVal connectionStringName As String)
        Insert(b_customizedreportobjects, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Insert b_CustomizedReportObjects records.
    ''' </summary>
    ''' <param name="b_customizedreportobjects"></param>
    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, ByRef CustomizedReportObjectId As Integer)
        ' Uses the default connection and hands the new row's identity back through the ByRef
        ' CustomizedReportObjectId argument.
        Insert(b_customizedreportobjects, Nothing, String.Empty, CustomizedReportObjectId)
    End Sub

    ''' <summary>
    ''' Named connection, and the identity is written back through CustomizedReportObjectId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, ByVal connectionStringName As String, ByRef CustomizedReportObjectId As Integer)
        Insert(b_customizedreportobjects, Nothing, connectionStringName, CustomizedReportObjectId)
    End Sub

    ''' <summary>
    ''' Insert b_CustomizedReportObjects records.
    ''' </summary>
    ''' <param name="b_customizedreportobjects"></param>
    ''' <param name="transaction"></param>
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                       ByVal transaction As DbTransaction, ByRef CustomizedReportObjectId As Integer)
        ' Runs inside the caller's transaction on the default connection; the identity is returned
        ' while that transaction is still open.
        Insert(b_customizedreportobjects, transaction, String.Empty, CustomizedReportObjectId)
    End Sub

    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                       ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' Caller's transaction with a named connection string; the identity is dropped.
        Insert(b_customizedreportobjects, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                       ByVal transaction As DbTransaction)
        ' Caller's transaction on the default connection; the identity is dropped.
        Insert(b_customizedreportobjects, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Every other Insert overload funnels here. It builds one parameterised INSERT over nine data
    ''' columns, runs it with ExecuteScalar and stores the scope_identity() result in
    ''' CustomizedReportObjectId. CustomizedReportObjectId itself is not in the column list, so the
    ''' database assigns it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                           ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CustomizedReportObjectId As Integer)
        Dim db As Database
        ' An empty or Nothing name means the default connection string from ConfigManager; any
        ' other value must match a configured connection string name.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlBuilder As New StringBuilder
        Dim parameterValue As Object
        sqlBuilder.Append("insert into b_CustomizedReportObjects(")
        ' The order of this column list must match the order of the placeholders appended below,
        ' because VALUES binds by position.
        sqlBuilder.Append("[CustomizedReportId], [ObjectName], [Text], [DbFieldName], [MappedDbFieldName], [Left], [Width], [Section], [EnableSuppress]")
        sqlBuilder.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. The same name is built again
        ' when each parameter is added, so the two strings must stay identical.
        sqlBuilder.AppendFormat("{0}", db.BuildParameterName("CustomizedReportId"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ObjectName"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Text"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("DbFieldName"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("MappedDbFieldName"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Left"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Width"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Section"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("EnableSuppress"))
        sqlBuilder.Append(")")

        ' scope_identity() returns the identity generated in this batch's scope, so ExecuteScalar
        ' yields the new CustomizedReportObjectId rather than a value produced by a trigger or
        ' another session.
        sqlBuilder.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

        ' Unlike Update, Insert always binds every column. A property that is Nothing is written
        ' as NULL, and Integer.MinValue is stored as that number rather than being read as a
        ' request for NULL.
        If b_customizedreportobjects.CustomizedReportId.HasValue = True Then
            parameterValue = b_customizedreportobjects.CustomizedReportId
        Else
            parameterValue = DBNull.Value
        End If
        ' A boxed Integer? with a value is bound as Int32; the same Nothing-to-DBNull pattern
        ' repeats for each of the nine columns.
        db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, parameterValue)

        If b_customizedreportobjects.ObjectName IsNot Nothing Then
            parameterValue = b_customizedreportobjects.ObjectName
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ObjectName"), DbType.[String], parameterValue)

        If b_customizedreportobjects.Text IsNot Nothing Then
            parameterValue = b_customizedreportobjects.Text
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Text"), DbType.[String], parameterValue)

        If b_customizedreportobjects.DbFieldName IsNot Nothing Then
            parameterValue = b_customizedreportobjects.DbFieldName
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DbFieldName"), DbType.[String], parameterValue)

        If b_customizedreportobjects.MappedDbFieldName IsNot Nothing Then
            parameterValue = b_customizedreportobjects.MappedDbFieldName
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MappedDbFieldName"), DbType.[String], parameterValue)

        If b_customizedreportobjects.Left.HasValue = True Then
            parameterValue = b_customizedreportobjects.Left
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Left"), DbType.Int32, parameterValue)

        If b_customizedreportobjects.Width.HasValue = True Then
            parameterValue = b_customizedreportobjects.Width
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Width"), DbType.Int32, parameterValue)

        If b_customizedreportobjects.Section IsNot Nothing Then
            parameterValue = b_customizedreportobjects.Section
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Section"), DbType.[String], parameterValue)

        If b_customizedreportobjects.EnableSuppress.HasValue = True Then
            parameterValue = b_customizedreportobjects.EnableSuppress
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EnableSuppress"), DbType.[Boolean], parameterValue)

        Try
            If transaction Is Nothing Then
                ' CInt narrows the numeric scope_identity() result to Integer. A DBNull result
                ' would make CInt throw, so the ByRef argument is only assigned when a row was
                ' inserted.
                CustomizedReportObjectId = CInt(db.ExecuteScalar(cmd))
            Else
                ' With a transaction the command runs on the transaction's connection, which this
                ' method neither opens nor owns.
                CustomizedReportObjectId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A connection belonging to
            ' the caller's transaction stays open so the caller can still commit or roll back.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Update b_CustomizedReportObjects records.
    ''' </summary>
    ''' <param name="b_customizedreportobjects"></param>
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects) As Integer
        ' Defaults are no criteria (so the row is matched by CustomizedReportObjectId), no
        ' transaction and the default connection.
        Return Update(b_customizedreportobjects, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-matched update inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                     ByVal transaction As DbTransaction) As Integer
        Return Update(b_customizedreportobjects, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-matched update inside the caller's transaction against a named connection string.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                     ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_customizedreportobjects, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria is a raw SQL condition without the WHERE keyword, e.g. CustomizedReportId = 3.
    ''' Every matching row receives the same SET values, and the object's CustomizedReportObjectId
    ''' is then ignored.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                     ByVal criteria As String) As Integer
        Return Update(b_customizedreportobjects, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based update against a named connection string.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                     ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_customizedreportobjects, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Update b_CustomizedReportObjects records.
    ''' </summary>
    ''' <param name="b_customizedreportobjects"></param>
    ''' <param name="transaction"></param>
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                     ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Criteria-based update inside the caller's transaction.
        Return Update(b_customizedreportobjects, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Performs a partial update. Only properties that are not Nothing become SET assignments, so a
    ''' property left as Nothing keeps its stored value. Returns the affected row count from
    ''' ExecuteNonQuery, or 0 without touching the database when nothing is to be set.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportobjects As b_CustomizedReportObjects, _
                       ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlBuilder As New StringBuilder
        If b_customizedreportobjects.CustomizedReportId.HasValue = True Then
            ' The builder holds only the SET list at this point, so it is empty before the first
            ' assignment; this check writes a comma only between assignments.
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("CustomizedReportId = {0}", db.BuildParameterName("CustomizedReportId"))
        End If
        If b_customizedreportobjects.ObjectName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("ObjectName = {0}", db.BuildParameterName("ObjectName"))
        End If
        If b_customizedreportobjects.Text IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Text = {0}", db.BuildParameterName("Text"))
        End If
        If b_customizedreportobjects.DbFieldName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("DbFieldName = {0}", db.BuildParameterName("DbFieldName"))
        End If
        If b_customizedreportobjects.MappedDbFieldName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("MappedDbFieldName = {0}", db.BuildParameterName("MappedDbFieldName"))
        End If
        If b_customizedreportobjects.Left.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            ' Left is bracketed because LEFT is a reserved word in T-SQL.
            sqlBuilder.AppendFormat("[Left] = {0}", db.BuildParameterName("Left"))
        End If
        If b_customizedreportobjects.Width.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Width = {0}", db.BuildParameterName("Width"))
        End If
        If b_customizedreportobjects.Section IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Section = {0}", db.BuildParameterName("Section"))
        End If
        If b_customizedreportobjects.EnableSuppress.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("EnableSuppress = {0}", db.BuildParameterName("EnableSuppress"))
        End If

        ' Example: an object whose nine data properties are all Nothing builds no SET list and
        ' returns 0 here, so no UPDATE with an empty SET is ever sent.
        If sqlBuilder.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            ' Example: with CustomizedReportObjectId = 5 and only Text set, the statement becomes
            ' update b_CustomizedReportObjects set Text = <Text parameter>  where
            ' CustomizedReportObjectId = <key parameter>, with 5 bound further down.
            sqlBuilder.AppendFormat("  where  CustomizedReportObjectId = {0}", db.BuildParameterName("CustomizedReportObjectId"))
        Else
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted at position 0 only now, because the emptiness checks above
        ' depend on the builder holding nothing but the SET list.
        sqlBuilder.Insert(0, "update b_CustomizedReportObjects set ")
        cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

        ' Each parameter is added under the same condition that added its assignment above, so the
        ' bound parameters match the placeholders in the SQL one for one.
        If b_customizedreportobjects.CustomizedReportId IsNot Nothing Then
            ' Integer.MinValue marks a column to be cleared: the assignment stays in the SET list
            ' but NULL is bound, since Nothing already means leave unchanged. Only
            ' CustomizedReportId, Left and Width use this marker; string columns and
            ' EnableSuppress are either set to the given value or left out.
            If b_customizedreportobjects.CustomizedReportId = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreportobjects.CustomizedReportId)
            End If
        End If
        If b_customizedreportobjects.ObjectName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ObjectName"), DbType.[String], b_customizedreportobjects.ObjectName)
        End If
        If b_customizedreportobjects.Text IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Text"), DbType.[String], b_customizedreportobjects.Text)
        End If
        If b_customizedreportobjects.DbFieldName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("DbFieldName"), DbType.[String], b_customizedreportobjects.DbFieldName)
        End If
        If b_customizedreportobjects.MappedDbFieldName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("MappedDbFieldName"), DbType.[String], b_customizedreportobjects.MappedDbFieldName)
        End If
        If b_customizedreportobjects.Left IsNot Nothing Then
            If b_customizedreportobjects.Left = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Left"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Left"), DbType.Int32, b_customizedreportobjects.Left)
            End If
        End If
        If b_customizedreportobjects.Width IsNot Nothing Then
            If b_customizedreportobjects.Width = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Width"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Width"), DbType.Int32, b_customizedreportobjects.Width)
            End If
        End If
        If b_customizedreportobjects.Section IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Section"), DbType.[String], b_customizedreportobjects.Section)
        End If
        If b_customizedreportobjects.EnableSuppress IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("EnableSuppress"), DbType.[Boolean], b_customizedreportobjects.EnableSuppress)
        End If
        ' The key parameter is bound only when no criteria is given, matching the WHERE clause
        ' chosen above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportObjectId"), DbType.Int32, b_customizedreportobjects.CustomizedReportObjectId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the affected row count; 0 means no row matched the key or the criteria.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Delete b_CustomizedReportObjects records.
    ''' </summary>
    ''' <param name="b_customizedreportobjects"></param>
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function Delete(ByVal b_customizedreportobjects As b_CustomizedReportObjects) As Integer
        ' Deletes the single row whose CustomizedReportObjectId equals the object's, on the
        ' default connection with no transaction.
        Return Delete(b_customizedreportobjects, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_customizedreportobjects As b_CustomizedReportObjects, ByVal transaction As DbTransaction) As Integer
        ' Key-matched delete inside the caller's transaction.
        Return Delete(b_customizedreportobjects, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-matched delete inside the caller's transaction against a named connection string.
    ''' </summary>
    Public Shared Function Delete(ByVal b_customizedreportobjects As b_CustomizedReportObjects, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_customizedreportobjects, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria must be non-empty here. An empty value falls back to key matching, which reads the
    ''' key from a Nothing object and throws.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete against a named connection string; the same non-empty precondition
    ''' applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction; the same non-empty precondition
    ''' applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a DELETE with either the key condition or the given criteria and returns the number
    ''' of rows removed. When criteria is empty, the object must not be Nothing, because its
    ''' CustomizedReportObjectId supplies the key parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal b_customizedreportobjects As b_CustomizedReportObjects, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlBuilder As New StringBuilder
        sqlBuilder.AppendFormat("delete from b_CustomizedReportObjects")
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat(" where CustomizedReportObjectId =  {0}", db.BuildParameterName("CustomizedReportObjectId"))
        Else
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlBuilder.ToString())
        If String.IsNullOrEmpty(criteria) Then
            ' Bound under the same empty-criteria test that chose the key condition, so the
            ' placeholder always has a value.
            db.AddInParameter(cmd, db.BuildParameterName("CustomizedReportObjectId"), DbType.Int32, b_customizedreportobjects.CustomizedReportObjectId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    '''<summary>
    ''' Retrieves a list of b_CustomizedReportObjects objects.
    ''' </summary>
    ''' <param name="criteria"></param>
    ''' <param name="connectionStringName">The name of ConnectionString</param>
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_CustomizedReportObjects)
        ' select * returns every column, and BuildList then reads ten of them by name, so the
        ' table must keep those column names.
        Dim sql As String = "select * from b_CustomizedReportObjects"

        If Not String.IsNullOrEmpty(criteria) Then
            ' criteria is appended exactly as written after WHERE; an empty or Nothing value
            ' returns all rows.
            sql = sql & " where " & criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As DbDataReader = Nothing
        Try
            ' The reader is passed straight to BuildList, and the Finally block closes it whether
            ' BuildList finishes or throws.
            reader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not reader Is Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_CustomizedReportObjects)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_CustomizedReportObjects)
        ' Filters by criteria on the default connection.
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieve b_CustomizedReportObjects by b_CustomizedReportObjects's key.
    ''' </summary>
    ''' <param name="customizedreportobjectid"></param>
    ''' <param name="connectionStringName">The name of ConnectionString</param>
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function RetrieveByKey(ByVal customizedreportobjectid As Integer, ByVal connectionStringName As String) As b_CustomizedReportObjects
        ' The integer key is formatted into the criteria text, e.g. 42 gives
        ' CustomizedReportObjectId = 42. Nothing is returned when no row has that key; otherwise
        ' the first row read is returned.
        Dim objList As List(Of b_CustomizedReportObjects) = Retrieve(String.Format("CustomizedReportObjectId = {0}", customizedreportobjectid), connectionStringName)
        If (objList.Count = 0) Then
            Return Nothing
        Else
            Return objList(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal customizedreportobjectid As Integer) As b_CustomizedReportObjects
        ' Key lookup on the default connection.
        Return RetrieveByKey(customizedreportobjectid, String.Empty)
    End Function

    ''' <summary>
    ''' Iterates through a data reader to construct a list of b_CustomizedReportObjects objects.
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <CreateDate>2009-03-30</CreateDate>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_CustomizedReportObjects)
        ' Builds one object per row, in the order the reader returns them. An empty result gives
        ' an empty list, not Nothing.
        Dim b_customizedreportobjectsList As New List(Of b_CustomizedReportObjects)
        Dim b_customizedreportobjects As b_CustomizedReportObjects

        While dataReader.Read()
            ' A fresh object is created for each row, so a DBNull column leaves that property at
            ' the value a new object starts with instead of carrying over the previous row's
            ' value.
            b_customizedreportobjects = New b_CustomizedReportObjects

            If (Not IsDBNull(dataReader("CustomizedReportObjectId"))) Then
                ' CType needs a value convertible to Integer; the same holds for the String and
                ' Boolean conversions below.
                b_customizedreportobjects.CustomizedReportObjectId = CType(dataReader("CustomizedReportObjectId"), Integer)
            End If
            If (Not IsDBNull(dataReader("CustomizedReportId"))) Then
                b_customizedreportobjects.CustomizedReportId = CType(dataReader("CustomizedReportId"), Integer)
            End If

            If (Not IsDBNull(dataReader("ObjectName"))) Then
                b_customizedreportobjects.ObjectName = CType(dataReader("ObjectName"), String)
            End If

            If (Not IsDBNull(dataReader("Text"))) Then
                b_customizedreportobjects.Text = CType(dataReader("Text"), String)
            End If

            If (Not IsDBNull(dataReader("DbFieldName"))) Then
                b_customizedreportobjects.DbFieldName = CType(dataReader("DbFieldName"), String)
            End If

            If (Not IsDBNull(dataReader("MappedDbFieldName"))) Then
                b_customizedreportobjects.MappedDbFieldName = CType(dataReader("MappedDbFieldName"), String)
            End If

            If (Not IsDBNull(dataReader("Left"))) Then
                b_customizedreportobjects.Left = CType(dataReader("Left"), Integer)
            End If

            If (Not IsDBNull(dataReader("Width"))) Then
                b_customizedreportobjects.Width = CType(dataReader("Width"), Integer)
            End If

            If (Not IsDBNull(dataReader("Section"))) Then
                b_customizedreportobjects.Section = CType(dataReader("Section"), String)
            End If

            If (Not IsDBNull(dataReader("EnableSuppress"))) Then
                b_customizedreportobjects.EnableSuppress = CType(dataReader("EnableSuppress"), Boolean)
            End If

            b_customizedreportobjectsList.Add(b_customizedreportobjects)
        End While

        Return b_customizedreportobjectsList

    End Function

    ''' <summary> 
    '''  This method take Datatable, if Datatable does not have row then return null otherwise
    ''' it convert into Values of b_CustomizedReportObjects and return List(Of b_CustomizedReportObjects)
    ''' </summary> 
    ''' <param name="dt">dt as System.Data.DataTable</param> 
    ''' <returns></returns> 
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_CustomizedReportObjects)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing. The table itself must not be Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim b_customizedreportobjectsList As List(Of b_CustomizedReportObjects)
            b_customizedreportobjectsList = New List(Of b_CustomizedReportObjects)
            Dim b_customizedreportobjects As New b_CustomizedReportObjects
            Dim drow As DataRow
            ' The properties are read once and reused for every row. GetProperties returns all
            ' public instance properties, inherited ones included, and each must have a column of
            ' the same name or the DataRow indexer throws.
            Dim Properties() As Reflection.PropertyInfo = b_customizedreportobjects.GetType().GetProperties()
            Dim index As Integer
            For index = 0 To dt.Rows.Count - 1
                drow = dt.Rows(index)
                b_customizedreportobjects = New b_CustomizedReportObjects

                For Each p As Reflection.PropertyInfo In Properties
                    If drow(p.Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing, which for a Nullable property means no value.
                        p.SetValue(b_customizedreportobjects, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as it is, because SetValue does no
                        ' conversion. For example, an Int64 cell cannot be set into an Integer?
                        ' property.
                        p.SetValue(b_customizedreportobjects, drow(p.Name), Nothing)
                    End If
                Next

                b_customizedreportobjectsList.Add(b_customizedreportobjects)
            Next
            b_customizedreportobjects = Nothing
            Properties = Nothing
            Return b_customizedreportobjectsList
        End If

    End Function
    ''' <summary> 
    '''  This method take List(Of b_CustomizedReportObjects), if List(Of b_CustomizedReportObjects) Count = 0 Then
    ''' return Nothing for Datatable otherwise it convert
    ''' into Datatable and return Datatable.
    ''' </summary> 
    ''' <param name="b_customizedreportobjectsList">b_customizedreportobjectsList as System.Collections.Generic.List(Of b_CustomizedReportObjects)</param> 
    ''' <returns></returns> 
    ''' <CreateDate>2009-03-30</CreateDate>
    Public Shared Function ToDataTable(ByVal b_customizedreportobjectsList As List(Of b_CustomizedReportObjects)) As DataTable
        ' An empty list returns Nothing, and the list itself must not be Nothing. Columns come
        ' from the runtime type of the first element, and every element is then read through those
        ' same properties.
        If b_customizedreportobjectsList.Count = 0 Then
            Return Nothing
        Else
            Dim Properties() As Reflection.PropertyInfo = b_customizedreportobjectsList(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim index As Integer = 0
            While index < Properties.Length
                Dim propertyInfo As Reflection.PropertyInfo = Properties(index)
                ' DataColumn does not take Nullable types, so for generic property types the type
                ' argument is recovered from the type's name.
                If Not propertyInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                Else
                    ' Example: Integer? prints as System.Nullable`1[System.Int32]. The text from
                    ' the first [ is [System.Int32], removing the brackets leaves System.Int32,
                    ' and Type.GetType resolves it case-insensitively without throwing on failure.
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                End If
                index += 1
            End While

            Dim b_customizedreportobjects As b_CustomizedReportObjects
            Dim drow As DataRow
            index = 0
            While index < b_customizedreportobjectsList.Count
                b_customizedreportobjects = b_customizedreportobjectsList(index)

                drow = dt.NewRow()
                For Each p As Reflection.PropertyInfo In Properties
                    ' A Nothing value, including a Nullable with no value, is written as DBNull,
                    ' which ToListOfObjects turns back into Nothing.
                    If p.GetValue(b_customizedreportobjects, Nothing) Is Nothing Then
                        drow(p.Name) = DBNull.Value
                    Else
                        drow(p.Name) = p.GetValue(b_customizedreportobjects, Nothing)
                    End If
                Next

                ' Rows are added in list order, so row index i matches list index i.
                dt.Rows.Add(drow)
                index += 1
            End While
            drow = Nothing
            Properties = Nothing
            Return dt
        End If
    End Function


End Class
End Namespace
