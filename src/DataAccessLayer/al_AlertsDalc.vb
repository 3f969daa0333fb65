' Reads and writes rows of the al_Alerts table as al_Alerts objects through the Enterprise Library
' Database class, and converts between a DataTable and a List(Of al_Alerts) with reflection.
' Insert, Update and Delete each have one full overload that builds the SQL text and adds the
' parameters. The shorter overloads only fill in Nothing or String.Empty, and an empty connection
' string name falls back to ConfigManager.ConnectionStringName. When a DbTransaction is passed,
' the command runs inside it and its connection is left open; without one, the command's
' connection is closed afterwards. Criteria strings are placed as written after WHERE, while the
' key path binds AlertId as a parameter.
Imports Microsoft.VisualBasic
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Every member is Shared, so the class keeps no state between calls, and each call creates its own
''' Database object.
''' </summary>
Public Class al_AlertsDalc

    #Region "Insert Method"
    ''' <summary>
    ''' The overloads down to the full Insert only forward their arguments. They pass Nothing for a
    ''' missing transaction and String.Empty for a missing connection name, so the configured
    ''' default connection is used.
    ''' </summary>
    Public Shared Sub Insert(ByVal al_alerts As al_Alerts)
        Insert(al_alerts, Nothing, String.Empty, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByVal connectionStringName As String)
        Insert(al_alerts, Nothing, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByRef AlertId As Int32)
        Insert(al_alerts, Nothing, String.Empty, AlertId)
    End Sub

    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByVal connectionStringName As String, ByRef AlertId As Int32)
        Insert(al_alerts, Nothing, connectionStringName, AlertId)
    End Sub

    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction, ByRef AlertId As Int32)
        Insert(al_alerts, transaction, String.Empty, AlertId)
    End Sub

    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(al_alerts, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction)
        Insert(al_alerts, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Full Insert overload that the others call. Nothing values are sent as NULL. Unlike Update,
    ''' Int32.MinValue is written as given; DateTime.MinValue is sent as NULL. AlertId receives the new
    ''' identity; the overloads without it discard the value, and al_alerts.AlertId is not set.
    ''' </summary>
    Public Shared Sub Insert(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AlertId As Int32)
        ' create a database object based on connection string.
        Dim db As Database

        ' if the connectionStringName is Nothing or empty
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim insertCommand As DbCommand
        Dim value As Object
        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into al_Alerts(")

        ' The column list and the value list must keep the same order. AlertId is left out because
        ' the database assigns it.
        sqlCommand.Append("[ParentAlertId], [AlertCode], [Alert], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")

        ' BuildParameterName adds the provider's prefix, so on SQL Server ParentAlertId becomes
        ' @ParentAlertId. The same call names each parameter below, so the placeholders and the
        ' parameters match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ParentAlertId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AlertCode"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Alert"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sqlCommand.Append(")")

        ' Appending select scope_identity() makes the batch return the identity created by this
        ' insert in the same scope, and ExecuteScalar reads that value.
        sqlCommand.Append(" select scope_identity()")

        insertCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' A Nothing nullable becomes DBNull.Value, which the provider writes as NULL; otherwise
        ' the boxed Int32 is sent.
        If al_alerts.ParentAlertId.HasValue Then
            value = al_alerts.ParentAlertId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("ParentAlertId"), DbType.Int32, value)

        ' An empty string is not Nothing, so it is stored as an empty string rather than NULL.
        If (Not al_alerts.AlertCode Is Nothing) Then
                value = al_alerts.AlertCode
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("AlertCode"), DbType.String, value)

        If (Not al_alerts.Alert Is Nothing) Then
                value = al_alerts.Alert
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("Alert"), DbType.String, value)

        If al_alerts.CreatedBy.HasValue Then
            value = al_alerts.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If al_alerts.CreatedOn.HasValue AndAlso al_alerts.CreatedOn.Value <> DateTime.MinValue Then
            value = al_alerts.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If al_alerts.LastModifiedBy.HasValue Then
            value = al_alerts.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        If al_alerts.LastModifiedOn.HasValue AndAlso al_alerts.LastModifiedOn.Value <> DateTime.MinValue Then
            value = al_alerts.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        Try
            If transaction Is Nothing Then
                ' scope_identity() returns a numeric value, so CInt narrows it; an identity of 42
                ' comes back as AlertId = 42.
                AlertId = CInt(db.ExecuteScalar(insertCommand))
            Else
                AlertId = CInt(db.ExecuteScalar(insertCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' This close runs only without a transaction. With a transaction, the caller owns the
            ' connection and must commit or roll back and close it.
            If (transaction Is Nothing AndAlso (Not insertCommand.Connection Is Nothing)) Then
                If (insertCommand.Connection.State = ConnectionState.Open) Then
                    insertCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
    #End Region

    #Region "Update Method"
    ''' <summary>
    ''' These overloads forward to the four-argument Update. Without criteria, the row is matched by
    ''' al_alerts.AlertId.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts) As Integer
        Return Update(al_alerts, Nothing, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction) As Integer
        Return Update(al_alerts, Nothing, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(al_alerts, Nothing, transaction, connectionStringName)
    End Function

    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts, ByVal criteria As String) As Integer
        Return Update(al_alerts, criteria, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(al_alerts, criteria, Nothing, connectionStringName)
    End Function

    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(al_alerts, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Sets only the columns whose properties are not Nothing, so Nothing means leave the column
    ''' unchanged. To write NULL, set an Int32 property to Int32.MinValue or a DateTime property to
    ''' DateTime.MinValue. Returns the number of rows affected, as ExecuteNonQuery reports it.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal al_alerts As al_Alerts, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' create a database object based on connection string.
        Dim db As Database

        ' if the connectionStringName is Nothing or empty
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim Command As DbCommand
        Dim sqlCommand As New StringBuilder

        ' Each block adds a comma only when the SET list already has text, so the first column
        ' assigned gets none.
        If al_alerts.ParentAlertId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ParentAlertId = {0}", db.BuildParameterName("ParentAlertId"))

        End If

        If Not al_alerts.AlertCode Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AlertCode = {0}", db.BuildParameterName("AlertCode"))

        End If

        If Not al_alerts.Alert Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Alert = {0}", db.BuildParameterName("Alert"))

        End If

        If al_alerts.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If al_alerts.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If al_alerts.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If al_alerts.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        ' If every settable property is Nothing, there is nothing to set, so 0 is returned and no
        ' command is sent to the database.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Worked example on SQL Server with only Alert set and no criteria: the text becomes
        ' update al_Alerts set Alert = @Alert  where  AlertId = @AlertId.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AlertId = {0}", db.BuildParameterName("AlertId"))

        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last because the SET list had to be built first to learn whether
        ' it was empty.
        sqlCommand.Insert(0, "update al_Alerts set ")

        Command = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each parameter is added under the same condition that put its placeholder in the SET
        ' list, so every placeholder gets exactly one parameter.
        If al_alerts.ParentAlertId.HasValue Then

            ' Int32.MinValue is the marker for NULL here. For example, ParentAlertId =
            ' Int32.MinValue clears the column, while ParentAlertId = 5 stores 5.
            If al_alerts.ParentAlertId.Value = Int32.MinValue Then
                db.AddInParameter(Command, db.BuildParameterName("ParentAlertId"), DbType.Int32, DBNull.Value)
            Else

                db.AddInParameter(Command, db.BuildParameterName("ParentAlertId"), DbType.Int32, al_alerts.ParentAlertId)

            End If

        End If

        ' Strings have no NULL marker, so Update cannot set AlertCode or Alert to NULL; an empty
        ' string stores an empty string.
        If Not al_alerts.AlertCode Is Nothing Then
            db.AddInParameter(Command, db.BuildParameterName("AlertCode"), DbType.String, al_alerts.AlertCode)
        End If

        If Not al_alerts.Alert Is Nothing Then
            db.AddInParameter(Command, db.BuildParameterName("Alert"), DbType.String, al_alerts.Alert)
        End If

        If al_alerts.CreatedBy.HasValue Then

            If al_alerts.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(Command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else

                db.AddInParameter(Command, db.BuildParameterName("CreatedBy"), DbType.Int32, al_alerts.CreatedBy)

            End If

        End If

        If al_alerts.CreatedOn.HasValue Then
            If al_alerts.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(Command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(Command, db.BuildParameterName("CreatedOn"), DbType.DateTime, al_alerts.CreatedOn)
            End If

        End If

        If al_alerts.LastModifiedBy.HasValue Then

            If al_alerts.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(Command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else

                db.AddInParameter(Command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, al_alerts.LastModifiedBy)

            End If

        End If

        If al_alerts.LastModifiedOn.HasValue Then
            If al_alerts.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(Command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(Command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, al_alerts.LastModifiedOn)
            End If

        End If

        ' AlertId is bound only when the default where clause uses it. With criteria, the criteria
        ' text alone picks the rows, and it may match many.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(Command, db.BuildParameterName("AlertId"), DbType.Int32, al_alerts.AlertId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(Command)
            Else
                Return db.ExecuteNonQuery(Command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso (Not Command.Connection Is Nothing)) Then
                If (Command.Connection.State = ConnectionState.Open) Then
                    Command.Connection.Close()
                End If
            End If
        End Try
    End Function
    #End Region

    #Region "Delete Methods"

    ''' <summary>
    ''' Overloads that take an al_Alerts delete by its AlertId. Overloads that take criteria pass
    ''' Nothing for the object and delete every row the criteria match.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal al_alerts As al_Alerts) As Integer
        Return Delete(al_alerts, Nothing, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction) As Integer
        Return Delete(al_alerts, Nothing, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal al_alerts As al_Alerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(al_alerts, Nothing, transaction, connectionStringName)
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal al_alerts As al_Alerts, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' create a database object based on connection string.
        Dim db As Database

        ' if the connectionStringName is Nothing or empty
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim Command As DbCommand
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from al_Alerts")

        ' Empty criteria choose the key path, which reads al_alerts.AlertId, so the object must be
        ' supplied in that case. Non-empty criteria ignore al_alerts.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AlertId =  {0}", db.BuildParameterName("AlertId"))

        Else
            ' Example: criteria ParentAlertId = 7 gives delete from al_Alerts where ParentAlertId
            ' = 7.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Command = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(Command, db.BuildParameterName("AlertId"), DbType.Int32, al_alerts.AlertId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(Command)
            Else
                Return db.ExecuteNonQuery(Command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso (Not Command.Connection Is Nothing)) Then
                If (Command.Connection.State = ConnectionState.Open) Then
                    Command.Connection.Close()
                End If
            End If
        End Try
    End Function
    #End Region

    #Region "Load Methods"
    ''' <summary>
    ''' Empty criteria return every row of the table. The reader is fully consumed by BuildList
    ''' before the Finally block closes it.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of al_Alerts)
        ' create the sql statement to run.
        Dim sqlStatement As String = "select * from al_Alerts"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlStatement = sqlStatement & " where " & criteria
        End If

        ' create a database object based on connection string.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlStatement)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not dataReader Is Nothing) Then
                If (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Overloads Shared Function Retrieve() As List(Of al_Alerts)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of al_Alerts)
        Return Retrieve(criteria, String.Empty)
    End Function


    Public Overloads Shared Function RetrieveByKey(ByVal alertid As Int32, ByVal connectionStringName As String) As al_Alerts
        ' Example: alertid 15 becomes the criteria AlertId = 15. The result is Nothing when no row
        ' matches, otherwise the first row returned.
        Dim alist As List(Of al_Alerts) = Retrieve(String.Format("AlertId = {0}", alertid), connectionStringName)
        If alist.Count = 0 Then
            Return Nothing
        Else
            Return alist(0)
        End If
    End Function

    Public Overloads Shared Function RetrieveByKey(ByVal alertid As Int32) As al_Alerts
        Return RetrieveByKey(alertid, String.Empty)
    End Function


    ''' <summary>
    ''' Reads each row by column name, so the result set must contain all eight columns. A DBNull
    ''' column leaves the property at its default of Nothing, so NULL stays distinct from zero.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of al_Alerts)
        Dim al_alertsList As New List(Of al_Alerts)()
        Dim alertItem As al_Alerts

        Do While (dataReader.Read())
            alertItem = New al_Alerts()

            If Not (IsDBNull(dataReader("AlertId"))) Then
                alertItem.AlertId = CType(dataReader("AlertId"), Int32)
            End If

            If Not (IsDBNull(dataReader("ParentAlertId"))) Then
                alertItem.ParentAlertId = CType(dataReader("ParentAlertId"), Int32)
            End If

            If Not (IsDBNull(dataReader("AlertCode"))) Then
                alertItem.AlertCode = CType(dataReader("AlertCode"), String)
            End If

            If Not (IsDBNull(dataReader("Alert"))) Then
                alertItem.Alert = CType(dataReader("Alert"), String)
            End If

            If Not (IsDBNull(dataReader("CreatedBy"))) Then
                alertItem.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            End If

            If Not (IsDBNull(dataReader("CreatedOn"))) Then
                alertItem.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                alertItem.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            End If

            If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                alertItem.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            
            al_alertsList.Add(alertItem)
        Loop

        Return al_alertsList

    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, for a table with no rows. Each public property of
    ''' al_Alerts is read through dr.Item(pi.Name), so the table needs a column of the same name for
    ''' every property. The column values must be assignable to the property types, such as an Int32
    ''' column to an Int32? property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of al_Alerts)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim al_alertsList As New List(Of al_Alerts)

        Dim alertItem As New al_Alerts

        Dim aType As Type = alertItem.GetType

        ' The property list is taken once and reused for every row.
        Dim properties() As System.Reflection.PropertyInfo = aType.GetProperties()
        For Each dr As DataRow In dt.Rows

            alertItem = New al_Alerts
            For Each pi As System.Reflection.PropertyInfo In properties
                ' DBNull is turned into Nothing, so the nullable properties end up without a value
                ' instead of receiving the DBNull object.
                If dr.Item(pi.Name) Is DBNull.Value Then
                    pi.SetValue(alertItem, Nothing, Nothing)
                Else
                    pi.SetValue(alertItem, dr(pi.Name), Nothing)
                End If
            Next
            al_alertsList.Add(alertItem)
        Next

        alertItem = Nothing
        properties = Nothing

        Return al_alertsList

    End Function


    ''' <summary>
    ''' Returns Nothing for an empty list. The columns are named after the properties of the first
    ''' item's runtime type.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal al_alertsList As List(Of al_Alerts)) As DataTable
        If al_alertsList.Count = 0 Then Return Nothing

        Dim alertItem As al_Alerts
        Dim tableRow As DataRow
        Dim properties() As System.Reflection.PropertyInfo = al_alertsList(0).GetType.GetProperties()
        Dim table As New DataTable

        For Each pi As System.Reflection.PropertyInfo In properties
            If (pi.PropertyType.IsGenericType) Then
                    ' DataColumn does not accept Nullable(Of T), so the inner type name is cut
                    ' from the type's string form. System.Nullable`1[System.Int32] is cut at [ to
                    ' give [System.Int32], the brackets are removed to leave System.Int32, and
                    ' Type.GetType resolves it ignoring case and without throwing on an unknown
                    ' name.
                    table.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next

        For Each alertItem In al_alertsList

            tableRow = table.NewRow()
            For Each pi As System.Reflection.PropertyInfo In properties
                ' A Nothing property value is stored as DBNull.Value, the DataTable's marker for a
                ' missing value.
                If pi.GetValue(alertItem, Nothing) Is Nothing Then
                    tableRow(pi.Name) = DBNull.Value
                Else
                    tableRow(pi.Name) = pi.GetValue(alertItem, Nothing)
                End If
            Next
            table.Rows.Add(tableRow)
        Next

        tableRow = Nothing
        properties = Nothing

        Return table

    End Function

    #End Region

End Class
End Namespace
