' Reads and writes rows of the g_YearEndLogDetail table, mapping them to and from
' g_YearEndLogDetail objects, and converts lists of those objects to and from DataTables by
' reflection. Every public overload of Insert, Update, Delete, Retrieve and RetrieveByKey fills in
' defaults and forwards to one full overload. The full overload picks the database from the given
' connection string name, or from ConfigManager.ConnectionStringName when that name is empty.
' Write operations build parameterized SQL text and run it either alone or inside the caller's
' DbTransaction, closing the command connection themselves only when no transaction was given.
' Reads go through Retrieve, which hands the open reader to BuildList to turn each row into an
' object.
#Region "Namespace"

#Region "System Namespace"

Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text
Imports System.Data
Imports System.Reflection

#End Region

#Region "Root Namespace"

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

#Region "Enterprise Library Namespace"

Imports Microsoft.Practices.EnterpriseLibrary.Data

#End Region

#End Region
Namespace DataAccessLayer
    ''' <summary>
    ''' All members are Shared and each call creates its own Database and command, so calls share
    ''' nothing but configuration.
    ''' </summary>
    Public Class g_YearEndLogDetailDalc


        ''' <summary>
        ''' Discards the generated key; the overloads that take a ByRef YearEndLogDetailId hand it
        ''' back instead.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail)
            Dim YearEndLogDetailId As Integer = 0
            Insert(g_yearendlogdetail, Nothing, String.Empty, YearEndLogDetailId)
        End Sub

        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal connectionStringName As String)
            Dim YearEndLogDetailId As Integer = 0
            Insert(g_yearendlogdetail, Nothing, connectionStringName, YearEndLogDetailId)
        End Sub

        ''' <summary>
        ''' The new key comes back through the ByRef argument; overloads without that argument pass
        ''' a local whose value is thrown away.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByRef YearEndLogDetailId As Integer)
            Insert(g_yearendlogdetail, Nothing, String.Empty, YearEndLogDetailId)
        End Sub

        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal connectionStringName As String, ByRef YearEndLogDetailId As Integer)
            Insert(g_yearendlogdetail, Nothing, connectionStringName, YearEndLogDetailId)
        End Sub

        ''' <summary>
        ''' With a transaction the insert runs on that transaction's connection, and committing or
        ''' rolling it back is left to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction, ByRef YearEndLogDetailId As Integer)
            Insert(g_yearendlogdetail, transaction, String.Empty, YearEndLogDetailId)
        End Sub

        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim YearEndLogDetailId As Integer = 0
            Insert(g_yearendlogdetail, transaction, connectionStringName, YearEndLogDetailId)
        End Sub

        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction)
            Dim YearEndLogDetailId As Integer = 0
            Insert(g_yearendlogdetail, transaction, String.Empty, YearEndLogDetailId)
        End Sub

        ''' <summary>
        ''' Full insert overload that all the others forward to. An empty or Nothing
        ''' connectionStringName selects ConfigManager.ConnectionStringName, and a transaction of
        ''' Nothing runs the command on its own connection. YearEndLogDetailId is never sent, so the
        ''' table assigns it, and on success the ByRef argument receives the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef YearEndLogDetailId As Integer)
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder

            ' The column list and the values list below must stay in the same order; each value is
            ' a provider-specific parameter name from BuildParameterName, such as @YearEndLogId on
            ' SQL Server.
            sqlQuery.Append("insert into g_YearEndLogDetail(")
            sqlQuery.Append("[YearEndLogId], [Type], [Remarks], [CreatedBy], [CreatedOn]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("YearEndLogId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Type"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.Append(")")
            ' Appending scope_identity() to the same batch makes the statement return the identity
            ' generated by this insert, which ExecuteScalar then reads as the new key.
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim objectValue As Object

            ' Every column is sent: a Nullable without a value or a Nothing string becomes DBNull,
            ' so the row gets NULL rather than being left out of the statement.
            If (g_yearendlogdetail.YearEndLogId.HasValue) Then
                objectValue = g_yearendlogdetail.YearEndLogId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("YearEndLogId"), DbType.Int32, objectValue)

            If (Not (g_yearendlogdetail.Type) Is Nothing) Then
                objectValue = g_yearendlogdetail.Type
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.String, objectValue)

            If (Not (g_yearendlogdetail.Remarks) Is Nothing) Then
                objectValue = g_yearendlogdetail.Remarks
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, objectValue)

            If (g_yearendlogdetail.CreatedBy.HasValue) Then
                objectValue = g_yearendlogdetail.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            ' DateTime.MinValue is treated as unset too, so a CreatedOn of MinValue is stored as
            ' NULL.
            If (g_yearendlogdetail.CreatedOn.HasValue AndAlso g_yearendlogdetail.CreatedOn.Value <> DateTime.MinValue) Then
                objectValue = g_yearendlogdetail.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            Try
                If transaction Is Nothing Then
                    ' scope_identity() comes back as a decimal, and CInt converts it to the
                    ' Integer key; for example 1042 as a decimal becomes the Integer 1042.
                    YearEndLogDetailId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    YearEndLogDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Inside a caller's transaction the connection belongs to that transaction and
                ' must stay open for its later commands, so it is closed here only when this
                ' method ran without one and the command still holds an open connection.
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' The shorter overloads pass Nothing for criteria and/or transaction and an empty
        ''' connection string name, so without criteria the row is matched by the object's
        ''' YearEndLogDetailId.
        ''' </summary>
        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail) As Integer
            Dim result As Integer = Update(g_yearendlogdetail, Nothing, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Update(g_yearendlogdetail, Nothing, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(g_yearendlogdetail, Nothing, transaction, connectionStringName)
            Return result
        End Function

        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal criteria As String) As Integer
            Dim result As Integer = Update(g_yearendlogdetail, criteria, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(g_yearendlogdetail, criteria, Nothing, connectionStringName)
            Return result
        End Function

        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Update(g_yearendlogdetail, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Full update overload. Returns the number of rows affected, or 0 without touching the
        ''' database when the object has no field to set.
        ''' </summary>
        Public Shared Function Update(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder


            ' Only fields that carry a value enter the SET clause, so a property left as Nothing
            ' keeps the stored column unchanged. A comma goes in before every assignment but the
            ' first; for example, with only Type and Remarks set, the builder holds Type = @Type,
            ' Remarks = @Remarks.
            If (g_yearendlogdetail.YearEndLogId.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("YearEndLogId = {0}", db.BuildParameterName("YearEndLogId"))
            End If

            If (Not (g_yearendlogdetail.Type) Is Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
            End If

            If (Not (g_yearendlogdetail.Remarks) Is Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If (g_yearendlogdetail.CreatedBy.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If (g_yearendlogdetail.CreatedOn.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            ' At this point the builder holds only assignments, which is why the emptiness test
            ' works and why the update prefix is inserted at position 0 afterwards rather than
            ' appended first.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is matched on the key parameter. With criteria the text is
            ' placed after where as given, and every row it matches receives the same values.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat("  where  YearEndLogDetailId = {0}", db.BuildParameterName("YearEndLogDetailId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlQuery.Insert(0, "update g_YearEndLogDetail set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


            ' These conditions mirror the SET clause above so that each placeholder gets exactly
            ' one parameter; changing one block without the other leaves a placeholder unbound or
            ' adds a parameter the text never uses.
            If (g_yearendlogdetail.YearEndLogId.HasValue) Then
                ' Because a Nullable without a value means leave the column alone, Int32.MinValue
                ' is the way to set the column to NULL; DateTime.MinValue plays the same part for
                ' CreatedOn below.
                If (g_yearendlogdetail.YearEndLogId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("YearEndLogId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("YearEndLogId"), DbType.Int32, g_yearendlogdetail.YearEndLogId)
                End If
            End If

            If (Not (g_yearendlogdetail.Type) Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.String, g_yearendlogdetail.Type)
            End If

            If (Not (g_yearendlogdetail.Remarks) Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, g_yearendlogdetail.Remarks)
            End If

            If (g_yearendlogdetail.CreatedBy.HasValue) Then
                If (g_yearendlogdetail.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_yearendlogdetail.CreatedBy)
                End If
            End If

            If (g_yearendlogdetail.CreatedOn.HasValue) Then
                If (g_yearendlogdetail.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_yearendlogdetail.CreatedOn)
                End If
            End If

            ' The key parameter is added only when the WHERE clause built above refers to it.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("YearEndLogDetailId"), DbType.Int32, g_yearendlogdetail.YearEndLogDetailId)
            End If
            Dim Result As Integer
            Try
                If transaction Is Nothing Then
                    Result = db.ExecuteNonQuery(dbCommand)
                Else
                    Result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Entity overloads delete by the object's YearEndLogDetailId. Criteria overloads pass
        ''' Nothing as the entity, because the entity is read only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal g_yearendlogdetail As g_YearEndLogDetail) As Integer
            Dim result As Integer = Delete(g_yearendlogdetail, Nothing, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Delete(g_yearendlogdetail, Nothing, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(g_yearendlogdetail, Nothing, transaction, connectionStringName)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Full delete overload; returns the number of rows removed, which is 0 when nothing
        ''' matches.
        ''' </summary>
        Public Shared Function Delete(ByVal g_yearendlogdetail As g_YearEndLogDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from g_YearEndLogDetail")
            ' As in Update, empty criteria means a key match on the entity; otherwise the text
            ' after where alone decides which rows are removed, so criteria that match every row
            ' empty the table.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat(" where YearEndLogDetailId =  {0}", db.BuildParameterName("YearEndLogDetailId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("YearEndLogDetailId"), DbType.Int32, g_yearendlogdetail.YearEndLogDetailId)
            End If

            Dim Result As Integer
            Try
                If transaction Is Nothing Then
                    Result = db.ExecuteNonQuery(dbCommand)
                Else
                    Result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Full read overload. criteria is SQL text appended after where, and an empty value
        ''' returns every row. select * is used because BuildList reads the columns by name.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_YearEndLogDetail)
            Dim dctSqlQuery As String = "select * from g_YearEndLogDetail"
            If (Not (String.IsNullOrEmpty(criteria))) Then
                dctSqlQuery += (" where " + criteria)
            End If

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try
                dataReader = db.ExecuteReader(System.Data.CommandType.Text, dctSqlQuery)

                ' BuildList reads the reader to the end before Return completes, so the reader is
                ' closed in Finally only after the list has been built.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' All rows, read through the default connection string name.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of g_YearEndLogDetail)
            Dim result As List(Of g_YearEndLogDetail) = Retrieve(String.Empty, String.Empty)
            Return result
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_YearEndLogDetail)
            Dim result As List(Of g_YearEndLogDetail) = Retrieve(criteria, String.Empty)
            Return result
        End Function

        Public Shared Function RetrieveByKey(ByVal yearendlogdetailid As Int32, ByVal connectionStringName As String) As g_YearEndLogDetail

            ' The key is formatted into a criteria string; for example, 17 gives
            ' YearEndLogDetailId = 17. Returns Nothing when no row matches and the first row
            ' otherwise.
            Dim g_yearendlogdetailList As List(Of g_YearEndLogDetail) = Retrieve(String.Format("YearEndLogDetailId = {0}", yearendlogdetailid), connectionStringName)
            If g_yearendlogdetailList.Count = 0 Then
                Return Nothing
            End If
            Return g_yearendlogdetailList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal yearendlogdetailid As Int32) As g_YearEndLogDetail
            Dim result As g_YearEndLogDetail = RetrieveByKey(yearendlogdetailid, String.Empty)
            Return result
        End Function


        ''' <summary>
        ''' Creates one object per row until Read returns False. A NULL column leaves the matching
        ''' property as the new object left it, and each column name looked up here must exist in
        ''' the result set.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_YearEndLogDetail)
            Dim g_yearendlogdetailList As New List(Of g_YearEndLogDetail)
            Dim g_yearendlogdetail As g_YearEndLogDetail

            While dataReader.Read()
                g_yearendlogdetail = New g_YearEndLogDetail()

                If Not IsDBNull(dataReader("YearEndLogDetailId")) Then
                    g_yearendlogdetail.YearEndLogDetailId = CInt((dataReader("YearEndLogDetailId")))
                End If
                If Not IsDBNull(dataReader("YearEndLogId")) Then
                    g_yearendlogdetail.YearEndLogId = CInt((dataReader("YearEndLogId")))
                End If
                If Not IsDBNull(dataReader("Type")) Then
                    g_yearendlogdetail.Type = CStr((dataReader("Type")))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    g_yearendlogdetail.Remarks = CStr((dataReader("Remarks")))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_yearendlogdetail.CreatedBy = CInt((dataReader("CreatedBy")))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_yearendlogdetail.CreatedOn = CDate((dataReader("CreatedOn")))
                End If

                g_yearendlogdetailList.Add(g_yearendlogdetail)
            End While
            Return g_yearendlogdetailList
        End Function

        ''' <summary>
        ''' Copies rows into new objects by reflection. Every public property of g_YearEndLogDetail
        ''' is looked up as a column of the same name, so the table needs a column for each
        ''' property, and values are assigned as stored, so their types must fit the property types.
        ''' An empty table gives Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_YearEndLogDetail)
            Dim g_yearendlogdetailList As List(Of g_YearEndLogDetail)
            Dim g_yearendlogdetail As g_YearEndLogDetail
            Dim rowCount As Integer
            Dim properties As PropertyInfo()
            Dim dr As DataRow

            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                g_yearendlogdetailList = New List(Of g_YearEndLogDetail)()
            End If

            ' The property list is read once from a throwaway instance and reused for every row.
            g_yearendlogdetail = New g_YearEndLogDetail()
            properties = g_yearendlogdetail.GetType().GetProperties()

            For rowCount = 0 To dt.Rows.Count - 1

                dr = dt.Rows(rowCount)

                g_yearendlogdetail = New g_YearEndLogDetail()

                For Each info As PropertyInfo In properties

                    ' DBNull cannot be assigned to the typed properties, so it is turned into
                    ' Nothing.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(g_yearendlogdetail, Nothing, Nothing)
                    Else
                        info.SetValue(g_yearendlogdetail, dr(info.Name), Nothing)
                    End If

                Next

                g_yearendlogdetailList.Add(g_yearendlogdetail)
            Next

            g_yearendlogdetail = Nothing
            properties = Nothing
            Return g_yearendlogdetailList
        End Function

        ''' <summary>
        ''' Counterpart of ToListOfObjects: one column per public property and one row per object,
        ''' with the property list taken from the first element. An empty list gives Nothing, and
        ''' Count is read first, so the list itself must not be Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal g_yearendlogdetailList As List(Of g_YearEndLogDetail)) As DataTable
            Dim dt As DataTable
            Dim dr As DataRow

            If g_yearendlogdetailList.Count = 0 Then
                Return Nothing
            End If
            Dim properties As PropertyInfo() = g_yearendlogdetailList(0).GetType().GetProperties()
            dt = New DataTable()
            Dim counter As Integer = 0
            While counter < properties.Length
                Dim info As PropertyInfo = properties(counter)
                ' DataColumn cannot take a Nullable type, so the inner type name is cut out of the
                ' generic type's text: System.Nullable`1[System.Int32] keeps everything from the
                ' first bracket, then drops the brackets, leaving System.Int32 for Type.GetType
                ' with throwOnError off and ignoreCase on.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                counter = counter + 1
            End While

            counter = 0
            While counter < g_yearendlogdetailList.Count
                Dim g_yearendlogdetail As g_YearEndLogDetail = g_yearendlogdetailList(counter)
                dr = dt.NewRow()

                For Each info As PropertyInfo In properties
                    ' A property that returns Nothing is stored as DBNull, the DataRow form of a
                    ' missing value.
                    If info.GetValue(g_yearendlogdetail, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(g_yearendlogdetail, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                counter = counter + 1
            End While

            dr = Nothing
            properties = Nothing
            Return dt
        End Function

    End Class
End Namespace
