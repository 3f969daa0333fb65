Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
''' <summary>
''' Static data-access helpers for the sh_Caste table. Each public overload passes its arguments on
''' to one full Insert, Update or Delete worker. That worker picks the database, builds
''' parameterized SQL text and runs it. The Retrieve variants read rows back into sh_Caste objects.
''' </summary>
Public Class sh_CasteDalc

    ''' <summary>
    ''' Uses the default connection and no transaction, and throws away the generated key.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_caste As sh_Caste)
        Dim CasteId As Integer = 0
        Insert(sh_caste, Nothing, String.Empty, CasteId)
    End Sub 'Insert

    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByVal connectionStringName As String)
        Dim CasteId As Integer = 0
        Insert(sh_caste, Nothing, connectionStringName, CasteId)
    End Sub 'Insert
    ''' <summary>
    ''' The new identity value comes back to the caller through the ByRef CasteId.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByRef CasteId As Integer)
        Insert(sh_caste, Nothing, String.Empty, CasteId)
    End Sub 'Insert

    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByVal connectionStringName As String, ByRef CasteId As Integer)
        Insert(sh_caste, Nothing, connectionStringName, CasteId)
    End Sub 'Insert


    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction, ByRef CasteId As Integer)
        Insert(sh_caste, transaction, String.Empty, CasteId)
    End Sub 'Insert


    ''' <summary>
    ''' The generated key goes into a local variable and is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim CasteId As Integer = 0
        Insert(sh_caste, transaction, connectionStringName, CasteId)
    End Sub 'Insert

    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction)
        Dim CasteId As Integer = 0
        Insert(sh_caste, transaction, String.Empty, CasteId)
    End Sub 'Insert


    ''' <summary>
    ''' Worker for all Insert overloads. It sends one batch: the INSERT followed by SELECT
    ''' SCOPE_IDENTITY(). ExecuteScalar therefore returns the identity created by this insert in
    ''' this scope, and CInt turns that numeric result into CasteId. The object's own CasteId is
    ''' never sent, because the database fills that column.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CasteId As Integer)
        Dim db As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. Any other name
        ' must match a connection string that DatabaseFactory can find in configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sb As New StringBuilder
        sb.Append("insert into sh_Caste(")

        sb.Append("[CasteCode], [CasteName], [CategoryId]")
        sb.Append(") values( ")

        ' The same BuildParameterName result is used here and in AddInParameter below, so the
        ' placeholder in the text and the parameter name always match, e.g. "@CasteCode" for a SQL
        ' Server database.
        sb.AppendFormat("{0}", db.BuildParameterName("CasteCode"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CasteName"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CategoryId"))
        sb.Append(")")
        sb.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sb.ToString())
        ' A property that is Nothing is sent as DBNull.Value, so the column gets SQL NULL. The
        ' parameter itself is never left out, because all three placeholders are always in the
        ' text.
        Dim tempObj As Object
        If sh_caste.CasteCode IsNot Nothing Then
            tempObj = sh_caste.CasteCode
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CasteCode"), DbType.String, tempObj)
        If sh_caste.CasteName IsNot Nothing Then
            tempObj = sh_caste.CasteName
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CasteName"), DbType.String, tempObj)
        If sh_caste.CategoryId IsNot Nothing Then
            tempObj = sh_caste.CategoryId
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CategoryId"), DbType.Int32, tempObj)
        ' With no transaction, the library supplies its own connection. With a transaction, the
        ' command runs on that transaction's connection and becomes part of it.
        Try
            If transaction Is Nothing Then
                CasteId = CInt(db.ExecuteScalar(cmd))
            Else
                CasteId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. A caller-supplied
            ' transaction owns its connection, and later commands in that transaction still need
            ' it open.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub 'Insert

    ''' <summary>
    ''' With criteria Nothing, the worker finds the row by the object's CasteId.
    ''' </summary>
    Public Shared Function Update(ByVal sh_caste As sh_Caste) As Integer
        Return (Update(sh_caste, Nothing, Nothing, String.Empty))
    End Function

    Public Shared Function Update(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction) As Integer
        Return (Update(sh_caste, Nothing, transaction, String.Empty))
    End Function

    Public Shared Function Update(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return (Update(sh_caste, Nothing, transaction, connectionStringName))
    End Function

    Public Shared Function Update(ByVal sh_caste As sh_Caste, ByVal criteria As String) As Integer
        Return (Update(sh_caste, criteria, Nothing, String.Empty))
    End Function

    Public Shared Function Update(ByVal sh_caste As sh_Caste, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return (Update(sh_caste, criteria, Nothing, connectionStringName))
    End Function

    Public Shared Function Update(ByVal sh_caste As sh_Caste, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return (Update(sh_caste, criteria, transaction, String.Empty))
    End Function

    Public Shared Function Update(ByVal sh_caste As sh_Caste, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sb As New StringBuilder
        ' The separator check looks only at what has been appended so far. The "update ... set"
        ' prefix is inserted at the very end, so the first SET item gets no leading comma.
        If sh_caste.CasteCode IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CasteCode = {0}", db.BuildParameterName("CasteCode"))

        End If
        If sh_caste.CasteName IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CasteName = {0}", db.BuildParameterName("CasteName"))

        End If
        If sh_caste.CategoryId IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sb.ToString())) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CategoryId = {0}", db.BuildParameterName("CategoryId"))

        End If

        ' With no property set there is nothing to update, so 0 is returned before any command is
        ' built or connection opened.
        If sb.Length = 0 Then
            Return 0
        End If

        ' A non-empty criteria string is appended word for word as the WHERE clause in place of
        ' the key match. Every row it matches is updated, and the object's CasteId is ignored.
        If IsNothing(criteria) OrElse (criteria.Length = 0) Then
            sb.AppendFormat("  where  CasteId = {0}", db.BuildParameterName("CasteId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added only now, which is why the separator checks above see just the SET
        ' items.
        sb.Insert(0, "update sh_Caste set ")
        cmd = db.GetSqlStringCommand(sb.ToString())
        ' Parameters are added under the same conditions that wrote their placeholders, so each
        ' placeholder gets exactly one parameter.
        If sh_caste.CasteCode IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("CasteCode"), DbType.String, sh_caste.CasteCode)
        End If
        If sh_caste.CasteName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("CasteName"), DbType.String, sh_caste.CasteName)
        End If
        If sh_caste.CategoryId IsNot Nothing Then
            ' Int32.MinValue marks "set CategoryId to NULL", since Nothing already means "do not
            ' touch the column". CasteCode and CasteName have no such marker.
            If sh_caste.CategoryId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CategoryId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CategoryId"), DbType.Int32, sh_caste.CategoryId)
            End If
        End If
        ' The key parameter is added only when the key placeholder was written, that is, when
        ' criteria is empty.
        If IsNothing(criteria) OrElse (criteria.Length = 0) Then
            db.AddInParameter(cmd, db.BuildParameterName("CasteId"), DbType.Int32, sh_caste.CasteId)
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
            ' As in Insert, a caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row whose CasteId matches the object's CasteId.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_caste As sh_Caste) As Integer
        Return (Delete(sh_caste, Nothing, Nothing, String.Empty))
    End Function

    Public Shared Function Delete(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction) As Integer
        Return (Delete(sh_caste, Nothing, transaction, String.Empty))
    End Function

    Public Shared Function Delete(ByVal sh_caste As sh_Caste, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return (Delete(sh_caste, Nothing, transaction, connectionStringName))
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing for the object, so criteria must be non-empty here.
    ''' An empty criteria would make the worker read CasteId from Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return (Delete(Nothing, criteria, Nothing, String.Empty))
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return (Delete(Nothing, criteria, Nothing, connectionStringName))
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return (Delete(Nothing, criteria, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Worker for all Delete overloads; it returns the number of rows deleted. Empty criteria
    ''' deletes by the object's CasteId. Otherwise the criteria is used word for word as the WHERE
    ''' clause and the object is not read at all.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_caste As sh_Caste, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sb As New StringBuilder
        sb.AppendFormat("delete from sh_Caste")

        If IsNothing(criteria) OrElse (criteria.Length = 0) Then
            sb.AppendFormat(" where CasteId =  {0}", db.BuildParameterName("CasteId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sb.ToString())
        ' This uses the same test as the WHERE choice above, so the parameter exists exactly when
        ' the key placeholder is in the text.
        If IsNothing(criteria) OrElse (criteria.Length = 0) Then
            db.AddInParameter(cmd, db.BuildParameterName("CasteId"), DbType.Int32, sh_caste.CasteId)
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
                If cmd.Connection IsNot Nothing Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Reads every column of the matching rows. A non-empty criteria is appended after " where " as
    ''' written; for example, "CategoryId = 3" gives "select * from sh_Caste where CategoryId = 3".
    ''' No match gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of sh_Caste)
        Dim sql As String = "select * from sh_Caste"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is closed in Finally, so it is closed even when BuildList throws part way
            ' through.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If ((dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed)) Then
                dataReader.Close()
            End If
        End Try
    End Function


    Public Shared Function Retrieve() As System.Collections.Generic.List(Of sh_Caste)
        Return (Retrieve(String.Empty, String.Empty))
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of sh_Caste)

        Return (Retrieve(criteria, String.Empty))
    End Function

    ''' <summary>
    ''' Turns the key into criteria text and reuses Retrieve. It returns Nothing when no row matches
    ''' and the first row otherwise.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal casteid As Integer, ByVal connectionStringName As String) As sh_Caste
        ' Formatting an Integer gives only digits and an optional minus sign; for example, 7 gives
        ' "CasteId = 7".
        Dim sh_casteList As List(Of sh_Caste) = Retrieve(String.Format("CasteId = {0}", casteid), connectionStringName)
        If sh_casteList.Count = 0 Then
            Return Nothing
        Else
            Return sh_casteList(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal casteid As Integer) As sh_Caste
        Return (RetrieveByKey(casteid, String.Empty))
    End Function

    ''' <summary>
    ''' Reads forward from the reader's current position until it runs out of rows. A NULL column
    ''' leaves the matching property at Nothing. Columns are read by name, so the result set must
    ''' include CasteId, CasteCode, CasteName and CategoryId.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As System.Collections.Generic.List(Of sh_Caste)
        Dim sh_casteList As New System.Collections.Generic.List(Of sh_Caste)()
        While dataReader.Read()
            Dim caste As New sh_Caste()

            If Not IsDBNull(dataReader("CasteId")) Then caste.CasteId = CInt(dataReader("CasteId"))
            If Not IsDBNull(dataReader("CasteCode")) Then caste.CasteCode = CStr(dataReader("CasteCode"))
            If Not IsDBNull(dataReader("CasteName")) Then caste.CasteName = CStr(dataReader("CasteName"))
            If Not IsDBNull(dataReader("CategoryId")) Then caste.CategoryId = CInt(dataReader("CategoryId"))
            sh_casteList.Add(caste)
        End While

        Return sh_casteList
    End Function

    ''' <summary>
    ''' Maps each DataTable row onto a new sh_Caste by reflection. Every public property name must
    ''' exist as a column in dt, or the row indexer throws. Unlike Retrieve, an empty table returns
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of sh_Caste)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim sh_casteList As New System.Collections.Generic.List(Of sh_Caste)()

        Dim caste As sh_Caste = New sh_Caste()

        ' The property list is read once, from an instance that is never returned, and reused for
        ' every row.
        Dim propertyInfos As System.Reflection.PropertyInfo() = caste.[GetType]().GetProperties()

        Dim dr As System.Data.DataRow
        Dim counter As Int32
        For counter = 0 To dt.Rows.Count - 1 Step +1
            dr = dt.Rows(counter)

            caste = New sh_Caste()

            For Each pi As PropertyInfo In propertyInfos
                ' DBNull becomes Nothing. Any other value is set unchanged, so it must already be
                ' of a type the property accepts, e.g. an Int32 for a Nullable(Of Int32) property.
                If (dr(pi.Name) Is DBNull.Value) Then
                    pi.SetValue(caste, Nothing, Nothing)
                Else
                    pi.SetValue(caste, dr(pi.Name), Nothing)
                End If
            Next
            sh_casteList.Add(caste)
        Next

        caste = Nothing
        propertyInfos = Nothing

        Return sh_casteList
    End Function

    ''' <summary>
    ''' Reverse of ToListOfObjects: one column per public property of the first item and one row per
    ''' item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal sh_casteList As System.Collections.Generic.List(Of sh_Caste)) As System.Data.DataTable
        If (sh_casteList.Count = 0) Then
            Return Nothing
        End If

        Dim propertyInfos As System.Reflection.PropertyInfo() = sh_casteList(0).[GetType]().GetProperties()
        Dim dt As New System.Data.DataTable()
        Dim dr As System.Data.DataRow

        Dim counter As Int32 = 0
        Do While counter < propertyInfos.Length
            Dim pi As PropertyInfo = propertyInfos(counter)

            ' A DataColumn cannot have a Nullable type, so the underlying type is taken from the
            ' type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
            ' "[System.Int32]" and stripped to "System.Int32". Type.GetType then resolves that
            ' name ignoring case, without throwing.
            If pi.PropertyType.IsGenericType = True Then
                dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            counter += 1
        Loop

        counter = 0
        Do While counter < sh_casteList.Count

            Dim caste As sh_Caste = sh_casteList(counter)

            dr = dt.NewRow()

            For Each pi As PropertyInfo In propertyInfos
                ' A Nothing value is stored as DBNull.Value, which is how a DataRow cell marks a
                ' missing value.
                If pi.GetValue(caste, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(caste, Nothing)
                End If

            Next

            dt.Rows.Add(dr)
            counter += 1
        Loop
        dr = Nothing
        propertyInfos = Nothing
        Return dt
    End Function
End Class 'sh_CasteDalc
End Namespace
