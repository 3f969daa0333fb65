Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports System.Text

Namespace DataAccessLayer
''' <summary>
''' Static data access for the t_Appraisal table. Every public overload funnels into one worker per
''' operation: Insert, Update, Delete or Retrieve. Each worker resolves a Database from the given
''' connection string name, or from ConfigManager.ConnectionStringName when that name is empty. SQL
''' is built as text with provider-formatted parameter names, and criteria strings are spliced in
''' verbatim as the WHERE clause.
''' </summary>
Public Class t_AppraisalDalc

    ''' <summary>
    ''' These convenience overloads forward to the four-argument Insert, passing Nothing for no
    ''' transaction and String.Empty for the default connection. Overloads without a ByRef id pass a
    ''' local variable, so the generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal)
        Dim AppraisalId As Integer = 0
        Insert(t_appraisal, Nothing, String.Empty, AppraisalId)
    End Sub

    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByVal connectionStringName As String)
        Dim AppraisalId As Integer = 0
        Insert(t_appraisal, Nothing, connectionStringName, AppraisalId)
    End Sub
    ''' <summary>
    ''' The caller's variable is passed ByRef so that the new identity value lands in AppraisalId.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByRef AppraisalId As Integer)
        Insert(t_appraisal, Nothing, String.Empty, AppraisalId)
    End Sub

    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByVal connectionStringName As String, ByRef AppraisalId As Integer)
        Insert(t_appraisal, Nothing, connectionStringName, AppraisalId)
    End Sub
    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction, ByRef AppraisalId As Integer)
        Insert(t_appraisal, transaction, String.Empty, AppraisalId)
    End Sub

    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim AppraisalId As Integer = 0
        Insert(t_appraisal, transaction, connectionStringName, AppraisalId)
    End Sub

    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction)
        Dim AppraisalId As Integer = 0
        Insert(t_appraisal, transaction, String.Empty, AppraisalId)
    End Sub

    ''' <summary>
    ''' Worker for all Insert overloads. It writes every column except AppraisalId, which comes back
    ''' through the ByRef argument from scope_identity(). With a transaction, the command runs on it
    ''' and its connection is left open for the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AppraisalId As Integer)
        Dim db As Database
        ' An empty or Nothing name selects the configured default connection. Update, Delete and
        ' Retrieve repeat this rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As String
        Dim dbCommand As DbCommand
        Dim objParam As Object
        Dim sb As New StringBuilder()

        ' The column list and the VALUES list must stay in the same order. BuildParameterName adds
        ' the provider's parameter prefix, so these placeholders match the names given to
        ' AddInParameter below.
        sb.Append("insert into t_Appraisal(")
        sb.Append("[TrainingScheduleId], [AppraisalParameterId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sb.Append(") values( ")
        sb.AppendFormat("{0}", db.BuildParameterName("TrainingScheduleId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("AppraisalParameterId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sb.Append(")")
        ' Batching SELECT scope_identity() after the INSERT makes ExecuteScalar return the
        ' identity generated by this statement in this scope. A key created by a trigger or by
        ' another session is not returned.
        sb.Append(" select scope_identity()")

        sqlCommand = sb.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)
        ' Each nullable property that is Nothing is sent as DBNull.Value, which stores NULL in the
        ' column.
        If t_appraisal.TrainingScheduleId IsNot Nothing Then
            objParam = t_appraisal.TrainingScheduleId
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, objParam)
        If t_appraisal.AppraisalParameterId IsNot Nothing Then
            objParam = t_appraisal.AppraisalParameterId
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, objParam)
        If t_appraisal.CreatedBy IsNot Nothing Then
            objParam = t_appraisal.CreatedBy
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objParam)
        ' Dates also treat DateTime.MinValue as unset, so an uninitialised date is stored as NULL.
        ' Integer fields have no such marker here, whereas Update writes NULL for Int32.MinValue.
        If t_appraisal.CreatedOn IsNot Nothing AndAlso t_appraisal.CreatedOn.Value <> DateTime.MinValue Then
            objParam = t_appraisal.CreatedOn
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objParam)
        If t_appraisal.LastModifiedBy IsNot Nothing Then
            objParam = t_appraisal.LastModifiedBy
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objParam)
        If t_appraisal.LastModifiedOn IsNot Nothing AndAlso t_appraisal.LastModifiedOn.Value <> DateTime.MinValue Then
            objParam = t_appraisal.LastModifiedOn
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objParam)

        ' ExecuteScalar yields the first column of the first row, here the scope_identity() value,
        ' and CInt narrows it to Integer.
        Try
            If transaction Is Nothing Then
                AppraisalId = CInt(db.ExecuteScalar(dbCommand))
            Else
                AppraisalId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller and must stay open until it commits or rolls back.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' These overloads forward to the four-argument Update. Those without criteria pass Nothing, so
    ''' the row is matched by the object's AppraisalId.
    ''' </summary>
    Public Shared Function Update(ByVal t_appraisal As t_Appraisal) As Integer

        Update = Update(t_appraisal, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction) As Integer

        Update = Update(t_appraisal, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Update = Update(t_appraisal, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' With criteria, every row matching the text receives the same values, and the object's
    ''' AppraisalId is not used.
    ''' </summary>
    Public Shared Function Update(ByVal t_appraisal As t_Appraisal, ByVal criteria As String) As Integer

        Update = Update(t_appraisal, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal t_appraisal As t_Appraisal, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Update = Update(t_appraisal, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal t_appraisal As t_Appraisal, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Update = Update(t_appraisal, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for all Update overloads. It returns the number of affected rows, or 0 without
    ''' executing anything when no property is set.
    ''' </summary>
    Public Shared Function Update(ByVal t_appraisal As t_Appraisal, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As String
        Dim dbCommand As DbCommand
        Dim sb As New StringBuilder()

        ' The SET list is built only from properties that are not Nothing, so a partly filled
        ' object updates just those columns. A comma is added only when something already precedes
        ' it.
        If t_appraisal.TrainingScheduleId IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("TrainingScheduleId = {0}", db.BuildParameterName("TrainingScheduleId"))
        End If
        If t_appraisal.AppraisalParameterId IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("AppraisalParameterId = {0}", db.BuildParameterName("AppraisalParameterId"))
        End If
        If t_appraisal.CreatedBy IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If t_appraisal.CreatedOn IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If t_appraisal.LastModifiedBy IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If t_appraisal.LastModifiedOn IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With nothing to set, an UPDATE would have an empty SET list, which is invalid SQL, so 0
        ' rows affected is returned instead.
        If String.IsNullOrEmpty(sb.ToString()) Then
            Return 0
        End If

        ' Without criteria, the row is chosen by the object's AppraisalId through a parameter.
        ' With criteria, the text is appended as given.
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  AppraisalId = {0}", db.BuildParameterName("AppraisalId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last because the SET list had to be known first. Example:
        ' TrainingScheduleId = 5 and CreatedBy = Int32.MinValue, with the rest Nothing, give
        ' "update t_Appraisal set TrainingScheduleId = @TrainingScheduleId, CreatedBy = @CreatedBy
        ' where  AppraisalId = @AppraisalId" with the SQL Server prefix, and CreatedBy is bound to
        ' NULL.
        sb.Insert(0, "update t_Appraisal set ")

        sqlCommand = sb.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)
        ' Parameters are added under the same conditions as the SET clauses, so each placeholder
        ' gets exactly one value. Int32.MinValue, or DateTime.MinValue for dates, marks a column
        ' to be set to NULL, because Nothing already means leave unchanged.
        If t_appraisal.TrainingScheduleId IsNot Nothing Then
            If t_appraisal.TrainingScheduleId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TrainingScheduleId"), DbType.Int32, t_appraisal.TrainingScheduleId)
            End If
        End If
        If t_appraisal.AppraisalParameterId IsNot Nothing Then
            If t_appraisal.AppraisalParameterId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, t_appraisal.AppraisalParameterId)
            End If
        End If
        If t_appraisal.CreatedBy IsNot Nothing Then
            If t_appraisal.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_appraisal.CreatedBy)
            End If
        End If
        If t_appraisal.CreatedOn IsNot Nothing Then
            If t_appraisal.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_appraisal.CreatedOn)
            End If
        End If
        If t_appraisal.LastModifiedBy IsNot Nothing Then
            If t_appraisal.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_appraisal.LastModifiedBy)
            End If
        End If
        If t_appraisal.LastModifiedOn IsNot Nothing Then
            If t_appraisal.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_appraisal.LastModifiedOn)
            End If
        End If

        ' AppraisalId is bound only when the key clause was used, because criteria-based updates
        ' have no AppraisalId placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, t_appraisal.AppraisalId)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed, which is 0 when
                ' nothing matched.
                Return CInt(db.ExecuteNonQuery(dbCommand))
            Else
                Return CInt(db.ExecuteNonQuery(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Object-based overloads delete by the object's AppraisalId. Criteria-based overloads pass
    ''' Nothing for the object, which the worker then never reads.
    ''' </summary>
    Public Shared Function Delete(ByVal t_appraisal As t_Appraisal) As Integer

        Delete = Delete(t_appraisal, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(t_appraisal, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal t_appraisal As t_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Delete = Delete(t_appraisal, Nothing, transaction, connectionStringName)
    End Function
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
    ''' Worker for all Delete overloads. It returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal t_appraisal As t_Appraisal, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As String
        Dim dbCommand As DbCommand

        Dim sb As New StringBuilder()

        sb.AppendFormat("delete from t_Appraisal")
        ' Empty criteria means delete by key, which reads t_appraisal.AppraisalId for the
        ' parameter below. Otherwise the criteria text becomes the whole WHERE clause; for
        ' example, "AppraisalId = 3" removes only the row with that key.
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where AppraisalId =  {0}", db.BuildParameterName("AppraisalId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = sb.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, t_appraisal.AppraisalId)
        End If

        Try
            If transaction Is Nothing Then
                Return CInt(db.ExecuteNonQuery(dbCommand))
            Else
                Return CInt(db.ExecuteNonQuery(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Worker for every read. It selects all columns, filters by the criteria text when one is
    ''' given, and maps each row through BuildList. Empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_Appraisal)
        Dim sqlCommand As String = "select * from t_Appraisal"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing

        ' BuildList reads to the end before the Finally closes the reader, so the returned list is
        ' fully built and does not depend on the open reader.
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Returns the whole table from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of t_Appraisal)
        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_Appraisal)
        Retrieve = Retrieve(criteria, String.Empty)

    End Function
    ''' <summary>
    ''' Looks up one row by formatting the key into criteria; for example, 7 becomes "AppraisalId =
    ''' 7". It returns Nothing when no row matches, and the first row if several do.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal appraisalid As Integer, Byval connectionStringName As String) As t_Appraisal
        Dim tList As List(Of t_Appraisal) = Retrieve(String.Format("AppraisalId = {0}", appraisalid), connectionStringName)
        If tList.Count = 0 Then
            Return Nothing
        Else
            Return tList(0)
        End If
    End Function
    Public Shared Function RetrieveByKey(ByVal appraisalid As Integer) As t_Appraisal
        Return RetrieveByKey(appraisalid, String.Empty)
        
    End Function
    ''' <summary>
    ''' Maps reader rows to objects by column name, so the query must expose all seven columns. A
    ''' NULL column leaves the property at whatever the new t_Appraisal holds.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_Appraisal)
        Dim t_appraisalList As New List(Of t_Appraisal)
        While dataReader.Read()

            Dim t_appraisal As New t_Appraisal()
            If Not IsDBNull(dataReader("AppraisalId")) Then
                t_appraisal.AppraisalId = CInt(dataReader("AppraisalId"))
            End If
            If Not IsDBNull(dataReader("TrainingScheduleId")) Then
                t_appraisal.TrainingScheduleId = CInt(dataReader("TrainingScheduleId"))
            End If
            If Not IsDBNull(dataReader("AppraisalParameterId")) Then
                t_appraisal.AppraisalParameterId = CInt(dataReader("AppraisalParameterId"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                t_appraisal.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                t_appraisal.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                t_appraisal.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                t_appraisal.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            t_appraisalList.Add(t_appraisal)
        End While
        Return t_appraisalList
    End Function

    ''' <summary>
    ''' Converts a DataTable to objects by reflection, matching each public property of t_Appraisal
    ''' to a column of the same name. A table lacking any such column makes dr(name) throw. A table
    ''' with no rows returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_Appraisal)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim t_appraisalList As New List(Of t_Appraisal)
        ' This instance only supplies the property list; each row gets its own new object below.
        Dim t_appraisal As New t_Appraisal()
        Dim properties As System.Reflection.PropertyInfo() = t_appraisal.GetType().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            t_appraisal = New t_Appraisal()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' DBNull becomes Nothing, and other values are assigned as stored. Each column's
                ' type must therefore be assignable to its property's type.
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(t_appraisal, Nothing, Nothing)
                Else
                    [property].SetValue(t_appraisal, dr([property].Name), Nothing)
                End If
            Next
            t_appraisalList.Add(t_appraisal)
        Next
        t_appraisal = Nothing
        properties = Nothing
        Return t_appraisalList
    End Function

    ''' <summary>
    ''' The reverse of ToListOfObjects: columns come from the first item's public properties, and
    ''' each item becomes one row. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal t_appraisalList As List(Of t_Appraisal)) As DataTable
        If t_appraisalList.Count = 0 Then
            Return Nothing
        End If
        Dim t_appraisal As t_Appraisal = t_appraisalList(0)
        Dim properties As System.Reflection.PropertyInfo() = t_appraisal.GetType().GetProperties()

        Dim dt As New DataTable()
        Dim dr As DataRow

        For i As Integer = 0 To properties.Length - 1
            Dim [property] As System.Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so the type argument is unwrapped from
            ' its name. "System.Nullable`1[System.Int32]" trims to "[System.Int32]" and then to
            ' "System.Int32". Type.GetType resolves that name without throwing and ignoring case.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        For i As Integer = 0 To t_appraisalList.Count - 1
            t_appraisal = t_appraisalList(i)
            
            dr = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' Nothing values are stored as DBNull.Value, the DataTable convention for a
                ' missing value.
                If [property].GetValue(t_appraisal, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(t_appraisal, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        properties = Nothing
        Return dt
    End Function

End Class
End Namespace
