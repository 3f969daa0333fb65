' Persists p_BaseAnnexLink rows through Enterprise Library's Database abstraction: insert, update,
' delete and select, plus reflection-based conversion between entity lists and DataTables. Each
' family of overloads funnels into one full method, which resolves the Database from an explicit
' connection string name or, when that is empty, from the default name held by ConfigManager.
' Commands join the caller's DbTransaction when one is passed. Otherwise the library manages the
' connection, and the Finally blocks close it if it is still open. Criteria strings are spliced
' verbatim after "where". Reads are mapped onto entities by BuildList.
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    Public Class p_BaseAnnexLinkDalc
        ''' <summary>
        ''' Convenience overload: the new identity is written into a local and discarded, so callers
        ''' that need the key must use an overload with a ByRef BaseAnnexLinkId.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink)
            Dim BaseAnnexLinkId As Integer = 0
            Insert(p_baseannexlink, Nothing, String.Empty, BaseAnnexLinkId)
        End Sub
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal connectionStringName As String)
            Dim BaseAnnexLinkId As Integer = 0
            Insert(p_baseannexlink, Nothing, connectionStringName, BaseAnnexLinkId)
        End Sub
        ''' <summary>
        ''' The ByRef argument receives the identity value the database assigns to the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByRef BaseAnnexLinkId As Integer)
            Insert(p_baseannexlink, Nothing, String.Empty, BaseAnnexLinkId)
        End Sub
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal connectionStringName As String, ByRef BaseAnnexLinkId As Integer)
            Insert(p_baseannexlink, Nothing, connectionStringName, BaseAnnexLinkId)
        End Sub
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction, ByRef BaseAnnexLinkId As Integer)
            Insert(p_baseannexlink, transaction, String.Empty, BaseAnnexLinkId)
        End Sub
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim BaseAnnexLinkId As Integer = 0
            Insert(p_baseannexlink, transaction, connectionStringName, BaseAnnexLinkId)
        End Sub
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction)
            Dim BaseAnnexLinkId As Integer = 0
            Insert(p_baseannexlink, transaction, String.Empty, BaseAnnexLinkId)
        End Sub
        ''' <summary>
        ''' Full insert that every other Insert overload delegates to. BaseAnnexLinkId is never sent
        ''' because the server generates it. The statement ends with "select scope_identity()", so
        ''' ExecuteScalar returns the identity created in this scope, and it is converted to Integer
        ''' into the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BaseAnnexLinkId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to the application-wide default connection
            ' string name.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim objValue As Object

            Dim sb As New StringBuilder
            sb.Append("insert into p_BaseAnnexLink(")
            sb.Append("[BaseAnnexId], [ChildBaseAnnexId]")
            sb.Append(") values( ")
            sb.AppendFormat("{0}", db.BuildParameterName("BaseAnnexId"))
            sb.AppendFormat(", {0}", db.BuildParameterName("ChildBaseAnnexId"))
            sb.Append(")")
            sb.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sb.ToString)

            ' A property without a value is sent as DBNull, so the column is stored as NULL. Any
            ' other value, including Int32.MinValue, is sent unchanged.
            If (p_baseannexlink.BaseAnnexId.HasValue) Then
                objValue = p_baseannexlink.BaseAnnexId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("BaseAnnexId"), DbType.Int32, objValue)
            If (p_baseannexlink.ChildBaseAnnexId.HasValue) Then
                objValue = p_baseannexlink.ChildBaseAnnexId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ChildBaseAnnexId"), DbType.Int32, objValue)

            Try
                ' Without a transaction the library opens and uses its own connection. With one,
                ' the command runs on the transaction's connection and is committed or rolled back
                ' by the caller.
                If transaction Is Nothing Then
                    BaseAnnexLinkId = CType(db.ExecuteScalar(cmd), Integer)
                Else
                    BaseAnnexLinkId = CType(db.ExecuteScalar(cmd, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. Closing it inside a
                ' caller's transaction would break the caller's later commands.
                If transaction Is Nothing Then
                    If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub


        ''' <summary>
        ''' Update overloads all return the number of rows affected, as reported by ExecuteNonQuery.
        ''' </summary>
        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink) As Integer
            Return Update(p_baseannexlink, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction) As Integer
            Return Update(p_baseannexlink, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_baseannexlink, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With a non-empty criteria, the WHERE clause is the criteria text instead of the key
        ''' match, so one call may change many rows.
        ''' </summary>
        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal criteria As String) As Integer
            Return Update(p_baseannexlink, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_baseannexlink, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_baseannexlink, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a SET clause only from properties that have a value, so a property left as
        ''' Nothing keeps its current database value. Example: BaseAnnexId = 5 and ChildBaseAnnexId
        ''' = Nothing with no criteria gives "update p_BaseAnnexLink set BaseAnnexId = &lt;param&gt;
        ''' where  BaseAnnexLinkId = &lt;param&gt;", where each param name comes from
        ''' BuildParameterName with the provider's prefix.
        ''' </summary>
        Public Shared Function Update(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sb As New StringBuilder

            If (p_baseannexlink.BaseAnnexId.HasValue) Then
                ' Places a comma before the second assignment only when the first one was written.
                If String.IsNullOrEmpty(sb.ToString()) = False Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("BaseAnnexId = {0}", db.BuildParameterName("BaseAnnexId"))
            End If
            If (p_baseannexlink.ChildBaseAnnexId.HasValue) Then
                If String.IsNullOrEmpty(sb.ToString()) = False Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("ChildBaseAnnexId = {0}", db.BuildParameterName("ChildBaseAnnexId"))
            End If
            ' Returns 0 without touching the database when there is nothing to set.
            If String.IsNullOrEmpty(sb.ToString()) Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat("  where  BaseAnnexLinkId = {0}", db.BuildParameterName("BaseAnnexLinkId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted last because the SET list is only known once the optional
            ' assignments have been built.
            sb.Insert(0, "update p_BaseAnnexLink set ")
            cmd = db.GetSqlStringCommand(sb.ToString)
            If (p_baseannexlink.BaseAnnexId.HasValue) Then
                ' Int32.MinValue is the marker for "set this column to NULL", because Nothing
                ' already means "leave the column unchanged".
                If p_baseannexlink.BaseAnnexId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("BaseAnnexId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("BaseAnnexId"), DbType.Int32, p_baseannexlink.BaseAnnexId)
                End If
            End If
            If (p_baseannexlink.ChildBaseAnnexId.HasValue) Then
                If p_baseannexlink.ChildBaseAnnexId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ChildBaseAnnexId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ChildBaseAnnexId"), DbType.Int32, p_baseannexlink.ChildBaseAnnexId)
                End If
            End If
            ' The key parameter is added only in the branch whose SQL references it. A
            ' criteria-based update takes no key parameter.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BaseAnnexLinkId"), DbType.Int32, p_baseannexlink.BaseAnnexLinkId)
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
                If transaction Is Nothing Then
                    If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Delete overloads that take an entity match on its BaseAnnexLinkId. The criteria-only
        ''' overloads pass Nothing for the entity.
        ''' </summary>
        Public Shared Function Delete(ByVal p_baseannexlink As p_BaseAnnexLink) As Integer
            Return Delete(p_baseannexlink, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_baseannexlink, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_baseannexlink, Nothing, transaction, connectionStringName)
        End Function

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
        ''' Deletes by key when criteria is empty. In that case p_baseannexlink must be non-Nothing,
        ''' because its BaseAnnexLinkId supplies the parameter. Otherwise the criteria becomes the
        ''' WHERE clause and the entity is not read. Returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal p_baseannexlink As p_BaseAnnexLink, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sb As New StringBuilder
            sb.AppendFormat("delete from p_BaseAnnexLink")
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where BaseAnnexLinkId =  {0}", db.BuildParameterName("BaseAnnexLinkId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(sb.ToString)
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BaseAnnexLinkId"), DbType.Int32, p_baseannexlink.BaseAnnexLinkId)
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
                If transaction Is Nothing Then
                    If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects every column, filtered by the criteria when one is given, and hands the reader
        ''' to BuildList. An empty criteria returns the whole table. The reader is closed in Finally
        ''' whether mapping succeeds or throws.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_BaseAnnexLink)
            Dim sql As String
            sql = "select * from p_BaseAnnexLink"
            If Not String.IsNullOrEmpty(criteria) Then
                sql &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' Uses the Database's own connection, because no transaction overload exists for
                ' reads here.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not (dataReader Is Nothing) AndAlso Not (dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function


        Public Shared Function Retrieve() As List(Of p_BaseAnnexLink)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_BaseAnnexLink)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the key into a criteria string, for example 42 gives "BaseAnnexLinkId = 42".
        ''' Returns the first match, or Nothing when no row exists.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal baseannexlinkid As Integer, ByVal connectionStringName As String) As p_BaseAnnexLink
            Dim p_baseannexlinkList As List(Of p_BaseAnnexLink) = Retrieve(String.Format("BaseAnnexLinkId = {0}", baseannexlinkid), connectionStringName)
            If p_baseannexlinkList.Count = 0 Then
                Return Nothing
            Else
                Return p_baseannexlinkList(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal baseannexlinkid As Integer) As p_BaseAnnexLink
            Return RetrieveByKey(baseannexlinkid, String.Empty)
        End Function

        ''' <summary>
        ''' Reads every row and maps the three columns by name. A DBNull column leaves its property
        ''' at Nothing. The reader must expose all three columns, which the "select *" in Retrieve
        ''' provides.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_BaseAnnexLink)
            Dim p_baseannexlinkList As New List(Of p_BaseAnnexLink)
            Dim p_baseannexlink As p_BaseAnnexLink

            While dataReader.Read()
                p_baseannexlink = New p_BaseAnnexLink

                If Not IsDBNull(dataReader("BaseAnnexLinkId")) Then p_baseannexlink.BaseAnnexLinkId = CType(dataReader("BaseAnnexLinkId"), Integer)
                If Not IsDBNull(dataReader("BaseAnnexId")) Then p_baseannexlink.BaseAnnexId = CType(dataReader("BaseAnnexId"), Integer)
                If Not IsDBNull(dataReader("ChildBaseAnnexId")) Then p_baseannexlink.ChildBaseAnnexId = CType(dataReader("ChildBaseAnnexId"), Integer)

                p_baseannexlinkList.Add(p_baseannexlink)
            End While

            Return p_baseannexlinkList

        End Function

        ''' <summary>
        ''' Maps each DataRow onto a new entity by matching every public property name to a column
        ''' of the same name. The table must contain a column for each property, or the row indexer
        ''' throws. DBNull becomes Nothing. A table with zero rows yields Nothing, not an empty
        ''' list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_BaseAnnexLink)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim dr As DataRow
            Dim count As Int32
            Dim p_baseannexlink As p_BaseAnnexLink
            Dim p_baseannexlinkList As New List(Of p_BaseAnnexLink)
            p_baseannexlink = New p_BaseAnnexLink
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim listOfProperties As System.Reflection.PropertyInfo() = p_baseannexlink.GetType().GetProperties()
            For count = 0 To dt.Rows.Count - 1
                dr = dt.Rows(count)
                p_baseannexlink = New p_BaseAnnexLink
                For Each propertyObj As System.Reflection.PropertyInfo In listOfProperties
                    If dr(propertyObj.Name) Is DBNull.Value Then
                        propertyObj.SetValue(p_baseannexlink, Nothing, Nothing)
                    Else
                        propertyObj.SetValue(p_baseannexlink, dr(propertyObj.Name), Nothing)
                    End If
                Next
                p_baseannexlinkList.Add(p_baseannexlink)
            Next
            p_baseannexlink = Nothing
            listOfProperties = Nothing
            Return p_baseannexlinkList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's type and one
        ''' row per item. Nothing values become DBNull. An empty list yields Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_baseannexlinkList As List(Of p_BaseAnnexLink)) As DataTable
            If p_baseannexlinkList.Count = 0 Then Return Nothing
            Dim dr As DataRow
            Dim dt As DataTable
            Dim count As Int32
            Dim p_baseannexlink As p_BaseAnnexLink
            Dim propertyList As System.Reflection.PropertyInfo() = p_baseannexlinkList.Item(0).GetType().GetProperties()
            dt = New DataTable
            count = 0
            While count < propertyList.Length
                Dim propertyObj As System.Reflection.PropertyInfo = propertyList(count)
                ' DataColumn cannot take a Nullable type, so the underlying type name is cut from
                ' the type's text. For example, "System.Nullable`1[System.Int32]" loses everything
                ' before "[" and the brackets, leaving "System.Int32". That name is resolved
                ' case-insensitively without throwing.
                If propertyObj.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyObj.Name, Type.GetType(propertyObj.PropertyType.ToString().Substring(propertyObj.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyObj.Name, propertyObj.PropertyType))
                End If
                count += 1
            End While
            count = 0
            While count < p_baseannexlinkList.Count
                p_baseannexlink = p_baseannexlinkList.Item(count)
                dr = dt.NewRow
                For Each propertyObj As System.Reflection.PropertyInfo In propertyList
                    If propertyObj.GetValue(p_baseannexlink, Nothing) Is Nothing Then
                        dr(propertyObj.Name) = DBNull.Value
                    Else
                        dr(propertyObj.Name) = propertyObj.GetValue(p_baseannexlink, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                count += 1
            End While
            dr = Nothing
            propertyList = Nothing
            Return dt
        End Function

    End Class

End Namespace
