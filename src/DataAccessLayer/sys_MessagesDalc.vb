#Region "Namespace"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' Shared data-access helpers for the sys_Messages table. Each public overload forwards to one full
''' worker per operation. A Nothing or empty connection string name selects the name from
''' ConfigManager, and a Nothing transaction makes the worker run on its own connection.
''' </summary>
Public Class sys_MessagesDalc

#Region "Insert Function"

    ''' <summary>
    ''' Inserts a row and discards the new identity, because the caller has no variable to receive
    ''' it.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_messages As sys_Messages)

        Dim messageId As Integer = 0
        ' A local zero receives the identity so the full worker has a ByRef target even though the
        ' caller never sees it.
        Insert(sys_messages, Nothing, String.Empty, messageId)

    End Sub

    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByVal connectionStringName As String)

        Dim messageId As Integer = 0
        Insert(sys_messages, Nothing, connectionStringName, messageId)

    End Sub

    ''' <summary>
    ''' Use this overload, or another that takes ByRef MessageId, when the caller needs the key the
    ''' database generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByRef MessageId As Int32)

        Insert(sys_messages, Nothing, String.Empty, MessageId)

    End Sub

    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByVal connectionStringName As String, ByRef MessageId As Int32)

        Insert(sys_messages, Nothing, connectionStringName, MessageId)

    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string and writes the new key
    ''' back through MessageId.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction, ByRef MessageId As Int32)

        Insert(sys_messages, transaction, String.Empty, MessageId)

    End Sub

    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim messageId As Integer = 0
        Insert(sys_messages, transaction, connectionStringName, messageId)

    End Sub

    ''' <summary>
    ''' Inside the caller's transaction, the returned identity is thrown away here, as in the other
    ''' overloads without MessageId.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction)

        Dim messageId As Integer = 0
        Insert(sys_messages, transaction, String.Empty, messageId)

    End Sub

    ''' <summary>
    ''' Builds one parameterised insert of all eight data columns and reads the generated key. Every
    ''' column is always sent, so a property that is Nothing becomes NULL rather than being left
    ''' out.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MessageId As Int32)
        Dim db As Database

        ' An empty or Nothing name falls back to the configured default, so String.Empty and
        ' Nothing behave the same.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder
        ' MessageId is not in the column list, so its value comes from the database.
        sqlQuery.Append("insert into sys_Messages(")
        sqlQuery.Append("[MessageName], [MessageNumber], [ClassName], [Message], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("MessageName"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("MessageNumber"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ClassName"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Message"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Appending select scope_identity() makes the batch return the identity created by this
        ' insert, which ExecuteScalar reads below.
        sqlQuery.Append(" select scope_identity()")


        ' Parameter names are built through the same BuildParameterName calls as the placeholders,
        ' so the names in the SQL text and the parameter collection match for whatever prefix the
        ' provider uses.
        cmd = db.GetSqlStringCommand(sqlQuery.ToString())

        Dim param As Object

        ' Each nullable property maps to DBNull.Value when it is Nothing, because ADO.NET sends
        ' DBNull, not Nothing, as a SQL NULL.
        If Not sys_messages.MessageName Is Nothing Then
            param = sys_messages.MessageName
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MessageName"), DbType.String, param)

        If Not sys_messages.MessageNumber Is Nothing Then
            param = sys_messages.MessageNumber
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MessageNumber"), DbType.Int32, param)

        If Not sys_messages.ClassName Is Nothing Then
            param = sys_messages.ClassName
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ClassName"), DbType.String, param)

        If Not sys_messages.Message Is Nothing Then
            param = sys_messages.Message
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Message"), DbType.String, param)

        If Not sys_messages.CreatedBy Is Nothing Then
            param = sys_messages.CreatedBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

        ' A date equal to DateTime.MinValue is treated like Nothing and stored as NULL. For
        ' example, an object whose CreatedOn was never set from its default of MinValue gets a
        ' NULL CreatedOn.
        If Not sys_messages.CreatedOn Is Nothing AndAlso sys_messages.CreatedOn.Value <> DateTime.MinValue Then
            param = sys_messages.CreatedOn
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

        If Not sys_messages.LastModifiedBy Is Nothing Then
            param = sys_messages.LastModifiedBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

        If Not sys_messages.LastModifiedOn Is Nothing AndAlso sys_messages.LastModifiedOn.Value <> DateTime.MinValue Then
            param = sys_messages.LastModifiedOn
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

        ' With a transaction, the command runs on that transaction's connection so the insert
        ' commits or rolls back with the caller's other work.
        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a numeric object, and CInt narrows it to the
                ' Int32 written to MessageId. A NULL result would make CInt fail.
                MessageId = CInt(db.ExecuteScalar(cmd))
            Else
                MessageId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
            Return

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller and must stay open for later commands and the
            ' commit.
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Sub


#End Region

#Region "Update Functions"

    ''' <summary>
    ''' Updates the row whose MessageId matches the object, setting only the properties that are not
    ''' Nothing. Returns the affected row count.
    ''' </summary>
    Public Shared Function Update(ByVal sys_messages As sys_Messages) As Int32

        Return Update(sys_messages, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction) As Int32

        Return Update(sys_messages, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Return Update(sys_messages, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' A non-empty criteria string replaces the MessageId filter, so the same set of values can be
    ''' written to every row the criteria matches.
    ''' </summary>
    Public Shared Function Update(ByVal sys_messages As sys_Messages, ByVal criteria As String) As Int32

        Return Update(sys_messages, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal sys_messages As sys_Messages, ByVal criteria As String, ByVal connectionStringName As String) As Int32

        Return Update(sys_messages, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal sys_messages As sys_Messages, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

        Return Update(sys_messages, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Builds the SET list from the properties that are not Nothing, so Nothing means "leave this
    ''' column unchanged". To store NULL, pass Int32.MinValue or DateTime.MinValue instead. String
    ''' columns have no such marker and cannot be set to NULL here.
    ''' </summary>
    Public Shared Function Update(ByVal sys_messages As sys_Messages, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder

        ' Separators are added only when text is already present. For example, with only
        ' MessageName and LastModifiedOn set, and a provider that prefixes @, the list becomes
        ' "MessageName = @MessageName, LastModifiedOn = @LastModifiedOn".
        If Not sys_messages.MessageName Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("MessageName = {0}", db.BuildParameterName("MessageName"))
        End If
        If Not sys_messages.MessageNumber Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("MessageNumber = {0}", db.BuildParameterName("MessageNumber"))
        End If
        If Not sys_messages.ClassName Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ClassName = {0}", db.BuildParameterName("ClassName"))
        End If
        If Not sys_messages.Message Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Message = {0}", db.BuildParameterName("Message"))
        End If
        If Not sys_messages.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If Not sys_messages.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If Not sys_messages.LastModifiedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If Not sys_messages.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' If every property is Nothing, no SQL is sent and 0 is returned, the same result as
        ' matching no rows.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the key filter uses a MessageId parameter. With criteria, the text is
        ' appended as raw SQL after " where ".
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  MessageId = {0}", db.BuildParameterName("MessageId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The update prefix is inserted at position 0 only now, so the emptiness checks above
        ' could test just the SET list.
        sqlQuery.Insert(0, "update sys_Messages set ")

        cmd = db.GetSqlStringCommand(sqlQuery.ToString())

        If Not sys_messages.MessageName Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("MessageName"), DbType.String, sys_messages.MessageName)
        End If
        If Not sys_messages.MessageNumber Is Nothing Then
            ' Int32.MinValue is the marker for "write NULL" in integer columns. Any other value is
            ' written as given.
            If sys_messages.MessageNumber = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("MessageNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("MessageNumber"), DbType.Int32, sys_messages.MessageNumber)
            End If
        End If
        If Not sys_messages.ClassName Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ClassName"), DbType.String, sys_messages.ClassName)
        End If
        If Not sys_messages.Message Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Message"), DbType.String, sys_messages.Message)
        End If
        If Not sys_messages.CreatedBy Is Nothing Then
            If sys_messages.CreatedBy = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, sys_messages.CreatedBy)
            End If
        End If
        ' Unlike Insert, Update stores a non-Nothing DateTime.MinValue as NULL only through this
        ' explicit check. The SET clause above already included the column.
        If Not sys_messages.CreatedOn Is Nothing Then
            If sys_messages.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, sys_messages.CreatedOn)
            End If
        End If
        If Not sys_messages.LastModifiedBy Is Nothing Then
            If sys_messages.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, sys_messages.LastModifiedBy)
            End If
        End If
        If Not sys_messages.LastModifiedOn Is Nothing Then
            If sys_messages.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, sys_messages.LastModifiedOn)
            End If
        End If

        ' MessageId is bound only when the key filter was used. Criteria text has no placeholder
        ' for it.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("MessageId"), DbType.Int32, sys_messages.MessageId)
        End If

        ' ExecuteNonQuery's row count is returned as is. Zero means nothing matched.
        Try
            If transaction Is Nothing Then
                Return (db.ExecuteNonQuery(cmd))
            Else
                Return (db.ExecuteNonQuery(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection this method used without a caller transaction is
            ' closed.
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Functions"

    ''' <summary>
    ''' Deletes by the object's MessageId. The object must not be Nothing, because its key is read
    ''' when no criteria is given.
    ''' </summary>
    Public Shared Function Delete(ByVal sys_messages As sys_Messages) As Int32

        Return Delete(sys_messages, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction) As Int32

        Return Delete(sys_messages, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal sys_messages As sys_Messages, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Return Delete(sys_messages, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' These criteria overloads pass Nothing as the object, so they rely on a non-empty criteria
    ''' string. An empty one would lead the worker to read MessageId from Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Int32

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes either the one row keyed by sys_messages.MessageId or every row matching the raw
    ''' criteria SQL, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal sys_messages As sys_Messages, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder

        sqlQuery.AppendFormat("delete from sys_Messages")

        ' The same emptiness test chooses both the WHERE form here and, below, whether a MessageId
        ' parameter is needed.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where MessageId =  {0}", db.BuildParameterName("MessageId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlQuery.ToString())

        ' The key parameter is added only for the key form. Criteria text is used without
        ' parameters.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("MessageId"), DbType.Int32, sys_messages.MessageId)
        End If

        Try
            If transaction Is Nothing Then
                Return (db.ExecuteNonQuery(cmd))
            Else
                Return (db.ExecuteNonQuery(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Functions"

    ''' <summary>
    ''' Runs "select * from sys_Messages" with the optional criteria appended after " where ", and
    ''' maps every returned row. An empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sys_Messages)
        Dim db As Database
        Dim cmd As String = "select * from sys_Messages"
        Dim dataReader As DbDataReader = Nothing

        ' Criteria is joined into the SQL as text, so it must be a valid SQL condition in the
        ' database's dialect.
        If Not String.IsNullOrEmpty(criteria) Then
            cmd = cmd + " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        dataReader = Nothing
        Try
            ' The reader is passed to BuildList and read to the end before the Finally block
            ' closes it.
            dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, cmd), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader releases the connection that ExecuteReader opened. The IsClosed
            ' test avoids closing it twice.
            If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns every row, using the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of sys_Messages)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of sys_Messages)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Looks up one row by building the criterion "MessageId = 42" for key 42 and taking the first
    ''' result. Returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal messageid As Int32, ByVal connectionStringName As String) As sys_Messages
        Dim sys_messagesList As List(Of sys_Messages) = Retrieve(String.Format("MessageId = {0}", messageid), connectionStringName)
        If (sys_messagesList.Count = 0) Then
            Return Nothing
        End If

        Return sys_messagesList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal messageid As Int32) As sys_Messages

        Return RetrieveByKey(messageid, String.Empty)

    End Function

    ''' <summary>
    ''' Reads every row from the reader into new sys_Messages objects. A column that holds NULL
    ''' leaves the matching property at its default.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sys_Messages)

        Dim sys_messagesList As List(Of sys_Messages) = New List(Of sys_Messages)
        Dim messageItem As sys_Messages

        ' Read advances one row at a time and returns False after the last row, so an empty result
        ' gives an empty list, not Nothing.
        While dataReader.Read()

            messageItem = New sys_Messages

            ' Columns are read by name, so the query must return all nine columns. The select * in
            ' Retrieve does this.
            If Not IsDBNull(dataReader("MessageId")) Then
                messageItem.MessageId = CInt(dataReader("MessageId"))
            End If
            If Not IsDBNull(dataReader("MessageName")) Then
                messageItem.MessageName = CStr(dataReader("MessageName"))
            End If
            If Not IsDBNull(dataReader("MessageNumber")) Then
                messageItem.MessageNumber = CInt(dataReader("MessageNumber"))
            End If
            If Not IsDBNull(dataReader("ClassName")) Then
                messageItem.ClassName = CStr(dataReader("ClassName"))
            End If
            If Not IsDBNull(dataReader("Message")) Then
                messageItem.Message = CStr(dataReader("Message"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                messageItem.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                messageItem.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                messageItem.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                messageItem.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            sys_messagesList.Add(messageItem)
        End While

        Return sys_messagesList

    End Function
#Region "User Define Functions"

    ''' <summary>
    ''' Copies each DataTable row into a new sys_Messages by matching every public property name to
    ''' a column name. The table needs a column for each property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sys_Messages)

        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim sys_messagesList As List(Of sys_Messages) = New List(Of sys_Messages)
        Dim messageItem As sys_Messages = New sys_Messages
        Dim properties() As Reflection.PropertyInfo
        ' Properties are read once from a throwaway instance and reused for every row, since all
        ' items have the same type.
        properties = messageItem.GetType().GetProperties()
        Dim dr As DataRow
        Dim count As Int32 = 0
        For count = 0 To dt.Rows.Count - 1
            dr = dt.Rows(count)
            messageItem = New sys_Messages
            For Each propertyInfo As Reflection.PropertyInfo In properties
                ' DBNull is turned into Nothing before SetValue, because DBNull cannot be assigned
                ' to a typed property. Other values are assigned as stored, so the column types
                ' must match the property types.
                If (dr(propertyInfo.Name) Is DBNull.Value) Then
                    propertyInfo.SetValue(messageItem, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(messageItem, dr(propertyInfo.Name), Nothing)
                End If
            Next
            sys_messagesList.Add(messageItem)
        Next

        messageItem = Nothing
        properties = Nothing
        Return sys_messagesList

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' list item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal sys_messagesList As List(Of sys_Messages)) As DataTable
        ' Properties are taken from the first item, so every item in the list is read with that
        ' item's property set.
        If sys_messagesList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As Reflection.PropertyInfo
        properties = sys_messagesList(0).GetType().GetProperties()

        Dim dt As DataTable = New DataTable

        Dim count As Int32 = 0

        Do While count < properties.Length
            Dim propertyInfo As Reflection.PropertyInfo = properties(count)
            ' DataColumn does not accept Nullable types, so the inner type is taken from the
            ' type's name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
            ' stripped of brackets to "System.Int32". It is then resolved with throwOnError False
            ' and ignoreCase True.
            If propertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used directly as the column
                ' type.
                dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
            count += 1
        Loop

        count = 0

        Dim dr As DataRow
        Dim messageItem As sys_Messages
        ' Each item fills a fresh row from the same property list, so row values line up with the
        ' columns built above.
        Do While count < sys_messagesList.Count
            messageItem = sys_messagesList(count)
            dr = dt.NewRow()
            For Each propertyInfo As Reflection.PropertyInfo In properties
                ' A property that is Nothing is stored as DBNull.Value, the DataTable's form of a
                ' missing value.
                If propertyInfo.GetValue(messageItem, Nothing) Is Nothing Then
                    dr(propertyInfo.Name) = DBNull.Value
                Else
                    dr(propertyInfo.Name) = propertyInfo.GetValue(messageItem, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            count += 1
        Loop

        dr = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region

#End Region

End Class
End Namespace
