Imports Microsoft.VisualBasic
Imports Pelravia.Bank.Model
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data access for the c_WeakerSection table. Insert, Update, Delete and Retrieve each
    ''' pick a Database through DatabaseFactory and build a text SQL command. Insert, Update and
    ''' Delete then run it either on their own connection or inside a DbTransaction the caller
    ''' passes in. The short overloads only fill in defaults and delegate to one full-argument
    ''' method per operation.
    ''' </summary>
    Public Class c_WeakerSectionDalc
        ''' <summary>
        ''' Uses the configured connection and no transaction. Because Nothing is passed for the
        ''' ByRef id, the new identity value lands in a temporary and is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection)
            Insert(c_weakersection, Nothing, String.Empty, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByVal connectionStringName As String)
            Insert(c_weakersection, Nothing, connectionStringName, Nothing)
        End Sub
        ''' <summary>
        ''' Callers who need the new key should use an overload with the ByRef WeakerSectionId,
        ''' which receives the value selected by scope_identity.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByRef WeakerSectionId As Integer)
            Insert(c_weakersection, Nothing, String.Empty, WeakerSectionId)
        End Sub
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByVal connectionStringName As String, ByRef WeakerSectionId As Integer)
            Insert(c_weakersection, Nothing, connectionStringName, WeakerSectionId)
        End Sub
        ''' <summary>
        ''' With a transaction, the insert runs on that transaction's connection, and the caller
        ''' commits or rolls back.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction, ByRef WeakerSectionId As Integer)
            Insert(c_weakersection, transaction, String.Empty, WeakerSectionId)
        End Sub
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(c_weakersection, transaction, connectionStringName, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction)
            Insert(c_weakersection, transaction, String.Empty, Nothing)
        End Sub
        ''' <summary>
        ''' A null or empty connectionStringName falls back to ConfigManager.ConnectionStringName.
        ''' Update, Delete and Retrieve repeat the same choice.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef WeakerSectionId As Integer)
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
        ' paramValue is reused for each column so that a missing value can be swapped for
        ' DBNull.Value before binding.
        Dim paramValue As object 
        Dim sqlCommand As New StringBuilder
        ' WeakerSectionId is left out of the column list. Its value comes from the trailing
        ' scope_identity select in the same batch, which ExecuteScalar returns.
        sqlCommand.Append("insert into c_WeakerSection(")
        sqlCommand.Append("[WeakerSectionName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' The database object builds the parameter names, so the SQL text and the AddInParameter
        ' calls below use the same prefixed name. Each name used here must be bound exactly once
        ' below.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("WeakerSectionName"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Unlike Update, Insert always writes all five columns, so a Nothing name or an unset
        ' value becomes NULL instead of being skipped.
        if Not c_weakersection.WeakerSectionName Is Nothing Then
            paramValue = c_weakersection.WeakerSectionName
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("WeakerSectionName"), DbType.String, paramValue)
        if c_weakersection.CreatedBy.HasValue Then
            paramValue = c_weakersection.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        ' DateTime.MinValue is treated like no value and stored as NULL, so a date left at its
        ' default is not written literally.
        if c_weakersection.CreatedOn.HasValue AndAlso c_weakersection.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = c_weakersection.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        if c_weakersection.LastModifiedBy.HasValue Then
            paramValue = c_weakersection.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        if c_weakersection.LastModifiedOn.HasValue AndAlso c_weakersection.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = c_weakersection.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            'if no explicit transaction object is passed the command has to manage the opening and closing of a transaction on its own.
            Try
                If transaction Is Nothing Then
                    ' scope_identity comes back as a numeric value, and CInt turns it into the
                    ' Integer key. If the statement throws, WeakerSectionId is not assigned here.
                    WeakerSectionId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    WeakerSectionId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                Throw (ex)
            Finally
                ' The connection is closed only when this method owned it. With a transaction, the
                ' connection belongs to the caller and must stay open for later commands.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
                        dbCommand.Connection.State = ConnectionState.Open Then
                    'just close the connection that was opened here.
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub
        ''' <summary>
        ''' Returns the number of affected rows. With no criteria, the row is matched on
        ''' c_weakersection.WeakerSectionId.
        ''' </summary>
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection) As Integer
            Return Update(c_weakersection, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction) As Integer
            Return Update(c_weakersection, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_weakersection, Nothing, transaction, connectionStringName)
        End Function
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection, ByVal criteria As String) As Integer
            Return Update(c_weakersection, criteria, Nothing, String.Empty)
        End Function
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_weakersection, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(c_weakersection, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Builds a partial update. Only properties that hold a value (a non-Nothing name, HasValue
        ''' for the others) go into the SET list, so Nothing means "leave this column unchanged".
        ''' </summary>
        Public Shared Function Update(ByVal c_weakersection As c_WeakerSection, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            if Not c_weakersection.WeakerSectionName Is Nothing Then
                ' A comma is added only when something was already appended, so the first column
                ' present starts the list without a separator.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("WeakerSectionName = {0}", db.BuildParameterName("WeakerSectionName"))
            End If
            if c_weakersection.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            if c_weakersection.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            if c_weakersection.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            if c_weakersection.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property has a value there is nothing to set, so 0 is returned without
            ' touching the database.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Example: with only WeakerSectionName and LastModifiedOn set and no criteria, the
            ' text becomes "update c_WeakerSection set WeakerSectionName = p1, LastModifiedOn = p2
            ' where  WeakerSectionId = p3", where each pN is the name from BuildParameterName. A
            ' non-empty criteria replaces the key match and is appended as raw SQL.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  WeakerSectionId = {0}", db.BuildParameterName("WeakerSectionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted at position 0 only after the emptiness test,
            ' because that test relies on the builder holding just the SET list.
            sqlCommand.Insert(0, "update c_WeakerSection set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are bound under the same conditions that built the SET list, so every
            ' placeholder in the text gets exactly one value.
            if Not c_weakersection.WeakerSectionName Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("WeakerSectionName"), DbType.String, c_weakersection.WeakerSectionName)
            End If
            if c_weakersection.CreatedBy.HasValue Then
                ' Int32.MinValue works as a marker for NULL. Since Nothing means "skip this
                ' column", setting CreatedBy to Int32.MinValue is how a caller clears it;
                ' DateTime.MinValue plays the same role for the date columns below.
                If (c_weakersection.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_weakersection.CreatedBy)
                End If
            End If
            if c_weakersection.CreatedOn.HasValue Then
                If (c_weakersection.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_weakersection.CreatedOn)
                End If
            End If
            if c_weakersection.LastModifiedBy.HasValue Then
                If (c_weakersection.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_weakersection.LastModifiedBy)
                End If
            End If
            if c_weakersection.LastModifiedOn.HasValue Then
                If (c_weakersection.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_weakersection.LastModifiedOn)
                End If
            End If
            ' Bound only on the key path, matching the where clause chosen above. When criteria is
            ' given, any values it needs must already be written into its text.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("WeakerSectionId"), DbType.Int32, c_weakersection.WeakerSectionId)
            End If
            'if no explicit transaction object is passed the command has to manage the opening and closing of a transaction on its own.
            Try
                If transaction Is Nothing Then
                    'there is no need to manually open the connection as the db.ExecuteNonQuery will open it automatically.
                    'An error will be thrown if the connection is already open.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    ' The transaction supplies the connection, and the caller commits or rolls
                    ' back.
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw (ex)
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
                        dbCommand.Connection.State = ConnectionState.Open Then
                    'just close the connection that was opened here.
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row whose WeakerSectionId matches the passed object.
        ''' </summary>
        Public Shared Function Delete(ByVal c_weakersection As c_WeakerSection) As Integer
            Return Delete(c_weakersection, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction) As Integer
            Return Delete(c_weakersection, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Delete(ByVal c_weakersection As c_WeakerSection, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_weakersection, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' The criteria overloads pass Nothing for the object, since the full method reads the
        ''' object only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Returns the number of rows removed. When criteria is empty, c_weakersection must not be
        ''' Nothing, because its WeakerSectionId is bound as the key.
        ''' </summary>
        Public Shared Function Delete(ByVal c_weakersection As c_WeakerSection, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from c_WeakerSection")
            ' A where clause is always added. For example, criteria "WeakerSectionName = 'x'"
            ' gives "delete from c_WeakerSection where WeakerSectionName = 'x'".
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where WeakerSectionId =  {0}", db.BuildParameterName("WeakerSectionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("WeakerSectionId"), DbType.Int32, c_weakersection.WeakerSectionId)
            End If

            'if no explicit transaction object is passed the command has to manage the opening and closing of a transaction on its own.
            Try
                If transaction Is Nothing Then
                    'there is no need to manually open the connection as the db.ExecuteNonQuery will open it automatically.
                    'An error will be thrown if the connection is already open.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw (ex)
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
                        dbCommand.Connection.State = ConnectionState.Open Then
                    'just close the connection that was opened here.
                    dbCommand.Connection.Close()
                End If
            End Try

        End Function
        ''' <summary>
        ''' Reads every column of the matching rows. An empty criteria selects the whole table;
        ''' otherwise the text is appended after " where " unchanged.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_WeakerSection)
            Dim strSQL As String = "select * from c_WeakerSection"
            If Not String.IsNullOrEmpty(criteria) Then
                strSQL = strSQL & " where " & criteria
            End If
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing
            Try

                ' BuildList reads the reader to the end before the Finally block closes it, so the
                ' returned list is fully materialized.
                reader = CType(db.ExecuteReader(CommandType.Text, strSQL), DbDataReader)
                Return BuildList(reader)
            Catch ex As Exception
                Throw (ex)
            Finally
                ' reader stays Nothing if ExecuteReader throws, so the close is guarded.
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                    reader.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' Returns every row through the configured connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of c_WeakerSection)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_WeakerSection)
            Return Retrieve(criteria, String.Empty)
        End Function
        ''' <summary>
        ''' Looks up one row by formatting the key into a criteria string; for example, id 7 gives
        ''' "WeakerSectionId = 7". Returns Nothing when no row matches, and the first row if several
        ''' do.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal weakersectionid As Integer, ByVal connectionStringName As String) As c_WeakerSection
            Dim listOfc_weakersection As List(Of c_WeakerSection) = Retrieve(String.Format("WeakerSectionId = {0}", weakersectionid), connectionStringName)
            If listOfc_weakersection.Count = 0 Then
                Return Nothing
            End If

            Return listOfc_weakersection(0)
        End Function
        Public Shared Function RetrieveByKey(ByVal weakersectionid As Integer) As c_WeakerSection
            Return RetrieveByKey(weakersectionid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each row to a new c_WeakerSection by column name, so the result set must contain
        ''' all six columns. A NULL column leaves its property at Nothing. No rows yields an empty
        ''' list.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_WeakerSection)
            Dim _listOfc_weakersection As New List(Of c_WeakerSection)
            Dim c_weakersection As c_WeakerSection
            While dataReader.Read()
                c_weakersection = New c_WeakerSection()
                if Not IsDBNull(dataReader("WeakerSectionId")) Then c_weakersection.WeakerSectionId = CType(dataReader("WeakerSectionId"), Integer)
                if Not IsDBNull(dataReader("WeakerSectionName")) Then c_weakersection.WeakerSectionName = CType(dataReader("WeakerSectionName"), String)
                if Not IsDBNull(dataReader("CreatedBy")) Then c_weakersection.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                if Not IsDBNull(dataReader("CreatedOn")) Then c_weakersection.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                if Not IsDBNull(dataReader("LastModifiedBy")) Then c_weakersection.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                if Not IsDBNull(dataReader("LastModifiedOn")) Then c_weakersection.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                _listOfc_weakersection.Add(c_weakersection)
            End While
            Return _listOfc_weakersection
        End Function
        ''' <summary>
        ''' Converts a DataTable by reflection: each public property of c_WeakerSection is read from
        ''' the column of the same name, so the table needs one column per property, or the row
        ''' indexer throws. DBNull becomes Nothing. Returns Nothing, not an empty list, when the
        ''' table has no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_WeakerSection)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim objs As New List(Of c_WeakerSection)
            Dim tmp As c_WeakerSection = New c_WeakerSection()
            Dim dr As DataRow
            Dim drIndex As Integer
            Dim properties() As PropertyInfo
            ' The property list is read once from a throwaway instance and reused for every row.
            properties = tmp.GetType().GetProperties

            Dim prop As PropertyInfo
            For drIndex = 0 To dt.Rows.Count - 1
                dr = dt.Rows(drIndex)
                tmp = New c_WeakerSection()
                For Each prop In properties
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(tmp, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as it is, so its type must be assignable to
                        ' the property, such as an Int32 cell into a Nullable(Of Integer)
                        ' property.
                        prop.SetValue(tmp, dr(prop.Name), Nothing)
                    End If
                Next
                objs.Add(tmp)
            Next
            tmp = Nothing
            properties = Nothing
            Return objs
        End Function

        ''' <summary>
        ''' Does the reverse of ToListOfObjects: one column per public property and one row per
        ''' item. Returns Nothing for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_weakersectionList As List(Of c_WeakerSection)) As DataTable
            If c_weakersectionList.Count() = 0 Then
                Return Nothing
            End If
            Dim prop As PropertyInfo
            ' The columns are taken from the first item's runtime type.
            Dim props() As PropertyInfo = c_weakersectionList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While (i < props.Length)
                prop = props(i)
                If prop.PropertyType.IsGenericType Then
                    ' DataColumn cannot hold Nullable(Of T), so the element type is recovered from
                    ' the type name. "System.Nullable`1[System.Int32]" is cut at "[" and stripped
                    ' of brackets to "System.Int32", then resolved by Type.GetType without
                    ' throwing and ignoring case.
                    dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If

                i = (i + 1)
            End While
            Dim dr As DataRow
            Dim ar As c_WeakerSection
            i = 0
            While (i < c_weakersectionList.Count)
                ar = c_weakersectionList(i)
                dr = dt.NewRow
                For Each prop In props
                    ' Nothing values, including Nullable properties without a value, are stored as
                    ' DBNull.Value.
                    If prop.GetValue(ar, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(ar, Nothing)
                    End If

                Next
                dt.Rows.Add(dr)
                i = (i + 1)
            End While
            dr = Nothing
            props = Nothing
            Return dt
        End Function
    End Class
End Namespace
