Option Strict On
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
    Public Class al_UserAlertMappingsDalc
        ''' <summary>
        ''' Insert overloads without a ByRef id discard the generated key. Those without a
        ''' transaction run on their own connection. Those without a connection string name use
        ''' ConfigManager.ConnectionStringName. All of them delegate to the four-argument Insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings)
            Dim UserAlertMappingId As Integer = 0
            Insert(al_useralertmappings, Nothing, String.Empty, UserAlertMappingId)
        End Sub

        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByVal connectionStringName As String)
            Dim UserAlertMappingId As Integer = 0
            Insert(al_useralertmappings, Nothing, connectionStringName, UserAlertMappingId)
        End Sub

        ''' <summary>
        ''' Overloads taking UserAlertMappingId ByRef receive the identity value the database
        ''' assigned to the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByRef UserAlertMappingId As Integer)
            Insert(al_useralertmappings, Nothing, String.Empty, UserAlertMappingId)
        End Sub

        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByVal connectionStringName As String, ByRef UserAlertMappingId As Integer)
            Insert(al_useralertmappings, Nothing, connectionStringName, UserAlertMappingId)
        End Sub

        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction, ByRef UserAlertMappingId As Integer)
            Insert(al_useralertmappings, transaction, String.Empty, UserAlertMappingId)
        End Sub

        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim UserAlertMappingId As Integer = 0
            Insert(al_useralertmappings, transaction, connectionStringName, UserAlertMappingId)
        End Sub

        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction)
            Dim UserAlertMappingId As Integer = 0
            Insert(al_useralertmappings, transaction, String.Empty, UserAlertMappingId)
        End Sub


        ''' <summary>
        ''' Core insert: builds a parameterized INSERT of the six non-key columns, runs it in one
        ''' batch with scope_identity(), and writes the new key into UserAlertMappingId. The key
        ''' column is never inserted, so the table must generate it.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UserAlertMappingId As Integer)
            Dim dataBase As Database
            ' An empty or Nothing name falls back to the configured default connection string;
            ' every core method here follows the same rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                dataBase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dataBase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim updateText As New StringBuilder

            updateText.Append("insert into al_UserAlertMappings(")
            updateText.Append("[AlertId], [UserId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            updateText.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so the same names must be
            ' passed again to AddInParameter below for the values to bind to these placeholders.
            updateText.AppendFormat("{0}", dataBase.BuildParameterName("AlertId"))
            updateText.AppendFormat(", {0}", dataBase.BuildParameterName("UserId"))
            updateText.AppendFormat(", {0}", dataBase.BuildParameterName("CreatedBy"))
            updateText.AppendFormat(", {0}", dataBase.BuildParameterName("CreatedOn"))
            updateText.AppendFormat(", {0}", dataBase.BuildParameterName("LastModifyBy"))
            updateText.AppendFormat(", {0}", dataBase.BuildParameterName("LastModifiedOn"))
            updateText.Append(")")

            ' Running scope_identity() in the same batch returns the identity created by this
            ' insert rather than one from another scope, and that value is what ExecuteScalar
            ' reads back.
            updateText.Append(" select scope_identity()")


            dbCommand = dataBase.GetSqlStringCommand(updateText.ToString())

            ' Each nullable field becomes DBNull.Value when it has no value, so unset properties
            ' are stored as NULL rather than left out of the column list.
            Dim TempAlertId As Object
            If al_useralertmappings.AlertId.HasValue Then
                TempAlertId = al_useralertmappings.AlertId
            Else
                TempAlertId = DBNull.Value
            End If
            dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("AlertId"), DbType.Int32, TempAlertId)
            Dim TempUserId As Object
            If al_useralertmappings.UserId.HasValue Then
                TempUserId = al_useralertmappings.UserId
            Else
                TempUserId = DBNull.Value
            End If
            ' UserId is bound as Decimal to match the model's Nullable(Of Decimal) type, unlike
            ' the Int32 id columns.
            dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("UserId"), DbType.Decimal, TempUserId)
            Dim TempCreatedBy As Object
            If al_useralertmappings.CreatedBy.HasValue Then
                TempCreatedBy = al_useralertmappings.CreatedBy
            Else
                TempCreatedBy = DBNull.Value
            End If
            dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("CreatedBy"), DbType.Int32, TempCreatedBy)
            Dim TempCreatedOn As Object
            ' Dates equal to DateTime.MinValue are treated as unset and stored as NULL, as are
            ' dates that are Nothing; the integer fields get no such sentinel check in Insert.
            If al_useralertmappings.CreatedOn.HasValue AndAlso al_useralertmappings.CreatedOn.Value <> DateTime.MinValue Then
                TempCreatedOn = al_useralertmappings.CreatedOn
            Else
                TempCreatedOn = DBNull.Value
            End If
            dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("CreatedOn"), DbType.DateTime, TempCreatedOn)
            Dim TempLastModifyBy As Object
            If al_useralertmappings.LastModifyBy.HasValue Then
                TempLastModifyBy = al_useralertmappings.LastModifyBy
            Else
                TempLastModifyBy = DBNull.Value
            End If
            dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("LastModifyBy"), DbType.Int32, TempLastModifyBy)
            Dim TempLastModifiedOn As Object
            If al_useralertmappings.LastModifiedOn.HasValue AndAlso al_useralertmappings.LastModifiedOn.Value <> DateTime.MinValue Then
                TempLastModifiedOn = al_useralertmappings.LastModifiedOn
            Else
                TempLastModifiedOn = DBNull.Value
            End If
            dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("LastModifiedOn"), DbType.DateTime, TempLastModifiedOn)
       
            Try
                If transaction Is Nothing Then
                    ' scope_identity() yields a numeric value, which CInt converts to the Integer
                    ' key; for example a returned 42D becomes 42.
                    UserAlertMappingId = CInt(dataBase.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction, the command runs on the caller's connection inside that
                    ' transaction, so the insert commits or rolls back with the caller's other
                    ' work.
                    UserAlertMappingId = CInt(dataBase.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' A connection is closed here only when no transaction was given; with a
                ' transaction, the connection belongs to the caller and must stay open for its
                ' later commands.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub



        ''' <summary>
        ''' Update overloads without criteria update the row whose UserAlertMappingId equals the
        ''' object's key. Those with criteria apply that SQL condition instead. All of them delegate
        ''' to the four-argument Update and return its affected-row count.
        ''' </summary>
        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings) As Integer
            Return Update(al_useralertmappings, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction) As Integer
            Return Update(al_useralertmappings, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(al_useralertmappings, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings, ByVal criteria As String) As Integer
            Return Update(al_useralertmappings, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(al_useralertmappings, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(al_useralertmappings, criteria, transaction, String.Empty)
        End Function

#Region "Update"
        ''' <summary>
        ''' Core update: only properties that have a value enter the SET list, so a property left as
        ''' Nothing keeps its current database value. To clear a column to NULL, set it to its
        ''' type's MinValue, which is bound as DBNull. Example: an object with only AlertId = 5 and
        ''' UserAlertMappingId = 12 yields "update al_UserAlertMappings set AlertId = &lt;param&gt;
        ''' where  UserAlertMappingId = &lt;param&gt;", with 5 and 12 bound.
        ''' </summary>
        Public Shared Function Update(ByVal al_useralertmappings As al_UserAlertMappings, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim dataBase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dataBase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dataBase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim updateText As New StringBuilder

            If al_useralertmappings.AlertId.HasValue Then
                ' The comma separator is written only when an earlier column is already in the
                ' list, which keeps the SET list valid for whichever subset of properties is set.
                If Not String.IsNullOrEmpty(updateText.ToString()) Then
                    updateText.Append(", ")
                End If
                updateText.AppendFormat("AlertId = {0}", dataBase.BuildParameterName("AlertId"))
            End If

            If al_useralertmappings.UserId.HasValue Then
                If Not String.IsNullOrEmpty(updateText.ToString()) Then
                    updateText.Append(", ")
                End If
                updateText.AppendFormat("UserId = {0}", dataBase.BuildParameterName("UserId"))
            End If

            If al_useralertmappings.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(updateText.ToString()) Then
                    updateText.Append(", ")
                End If
                updateText.AppendFormat("CreatedBy = {0}", dataBase.BuildParameterName("CreatedBy"))
            End If

            If al_useralertmappings.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(updateText.ToString()) Then
                    updateText.Append(", ")
                End If
                updateText.AppendFormat("CreatedOn = {0}", dataBase.BuildParameterName("CreatedOn"))
            End If

            If al_useralertmappings.LastModifyBy.HasValue Then
                If Not String.IsNullOrEmpty(updateText.ToString()) Then
                    updateText.Append(", ")
                End If
                updateText.AppendFormat("LastModifyBy = {0}", dataBase.BuildParameterName("LastModifyBy"))
            End If

            If al_useralertmappings.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(updateText.ToString()) Then
                    updateText.Append(", ")
                End If
                updateText.AppendFormat("LastModifiedOn = {0}", dataBase.BuildParameterName("LastModifiedOn"))
            End If

            ' With no property set there is nothing to update, so the method returns 0 without
            ' creating a command or running anything against the database.
            If updateText.Length = 0 Then
                Return 0
            End If

            ' Non-empty criteria replaces the key filter entirely and is appended as raw SQL text,
            ' so it must be a complete condition; the object's key is then ignored.
            If String.IsNullOrEmpty(criteria) Then
                updateText.AppendFormat("  where  UserAlertMappingId = {0}", dataBase.BuildParameterName("UserAlertMappingId"))
            Else
                updateText.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set " prefix is inserted last, because the SET list had to be built
            ' before the empty case could be detected.
            updateText.Insert(0, "update al_UserAlertMappings set ")

            dbCommand = dataBase.GetSqlStringCommand(updateText.ToString())

            ' Parameters are added only for columns that were placed in the SET list, under the
            ' same HasValue conditions; each placeholder in the text needs exactly one matching
            ' parameter.
            If al_useralertmappings.AlertId.HasValue Then
                ' Int32.MinValue is the sentinel for writing NULL; any other value is bound
                ' unchanged.
                If al_useralertmappings.AlertId = Int32.MinValue Then
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("AlertId"), DbType.Int32, DBNull.Value)
                Else
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("AlertId"), DbType.Int32, al_useralertmappings.AlertId)
                End If
            End If
            ' For UserId the NULL sentinel is Decimal.MinValue, matching its Decimal type.
            If al_useralertmappings.UserId.HasValue Then
                If al_useralertmappings.UserId = Decimal.MinValue Then
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("UserId"), DbType.Decimal, DBNull.Value)
                Else
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("UserId"), DbType.Decimal, al_useralertmappings.UserId)
                End If
            End If
            If al_useralertmappings.CreatedBy.HasValue Then
                If al_useralertmappings.CreatedBy = Int32.MinValue Then
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("CreatedBy"), DbType.Int32, al_useralertmappings.CreatedBy)
                End If
            End If
            ' DateTime.MinValue here also means write NULL, the same as in Insert; any other set
            ' date is written unchanged.
            If al_useralertmappings.CreatedOn.HasValue Then
                If al_useralertmappings.CreatedOn = DateTime.MinValue Then
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("CreatedOn"), DbType.DateTime, al_useralertmappings.CreatedOn)
                End If
            End If
            If al_useralertmappings.LastModifyBy.HasValue Then
                If al_useralertmappings.LastModifyBy = Int32.MinValue Then
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("LastModifyBy"), DbType.Int32, al_useralertmappings.LastModifyBy)
                End If
            End If
            If al_useralertmappings.LastModifiedOn.HasValue Then
                If al_useralertmappings.LastModifiedOn = DateTime.MinValue Then
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("LastModifiedOn"), DbType.DateTime, al_useralertmappings.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only on the key path, matching the placeholder that path
            ' added to the WHERE clause.
            If String.IsNullOrEmpty(criteria) Then
                dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("UserAlertMappingId"), DbType.Int32, al_useralertmappings.UserAlertMappingId)
            End If

            Try
                If transaction Is Nothing Then
                    ' Returns the number of rows the statement changed; for example, it returns 0
                    ' when no row has the given key.
                    Return dataBase.ExecuteNonQuery(dbCommand)
                Else
                    Return dataBase.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

        ''' <summary>
        ''' Delete overloads taking an object remove the row with that object's key. Overloads
        ''' taking only criteria pass Nothing for the object and delete every row that matches the
        ''' condition.
        ''' </summary>
        Public Shared Function Delete(ByVal al_useralertmappings As al_UserAlertMappings) As Integer
            Return Delete(al_useralertmappings, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction) As Integer
            Return Delete(al_useralertmappings, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal al_useralertmappings As al_UserAlertMappings, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(al_useralertmappings, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' An empty criteria string here leads to the key path with a Nothing object, so
        ''' criteria-only callers must supply a condition.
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
        ''' Core delete: al_useralertmappings may be Nothing only when criteria is non-empty,
        ''' because the key path reads its UserAlertMappingId. The return value is the count of
        ''' deleted rows.
        ''' </summary>
        Public Shared Function Delete(ByVal al_useralertmappings As al_UserAlertMappings, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim dataBase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dataBase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dataBase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim deleteText As New StringBuilder

            deleteText.AppendFormat("delete from al_UserAlertMappings")

            If String.IsNullOrEmpty(criteria) Then
                deleteText.AppendFormat(" where UserAlertMappingId =  {0}", dataBase.BuildParameterName("UserAlertMappingId"))
            Else
                ' Criteria is inserted verbatim after WHERE; for example, "AlertId = 3" deletes
                ' every mapping for that alert.
                deleteText.AppendFormat(" where {0}", criteria)
            End If


            dbCommand = dataBase.GetSqlStringCommand(deleteText.ToString())

            If String.IsNullOrEmpty(criteria) Then
                dataBase.AddInParameter(dbCommand, dataBase.BuildParameterName("UserAlertMappingId"), DbType.Int32, al_useralertmappings.UserAlertMappingId)
            End If

            Try
                If transaction Is Nothing Then
                    Return dataBase.ExecuteNonQuery(dbCommand)
                Else
                    Return dataBase.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function


        ''' <summary>
        ''' Reads rows with select *, appending criteria verbatim after WHERE when given; an empty
        ''' criteria returns every row of the table. BuildList maps the rows to objects while the
        ''' reader is still open.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of al_UserAlertMappings)
            Dim selectText As String = "select * from al_UserAlertMappings"

            If Not String.IsNullOrEmpty(criteria) Then
                selectText &= " where " & criteria
            End If
            
            Dim dataBase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dataBase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dataBase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = DirectCast(dataBase.ExecuteReader(CommandType.Text, selectText), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed here whether BuildList finished or threw, so it is not left
                ' open after the method returns.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' Retrieve() returns every row, read through the default connection string.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of al_UserAlertMappings)
            Return Retrieve(String.Empty, String.Empty)
        End Function
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of al_UserAlertMappings)
            Return Retrieve(criteria, String.Empty)
        End Function
        ''' <summary>
        ''' Looks up one row by formatting the integer key into a criteria string; for example, 42
        ''' gives "UserAlertMappingId = 42". Returns Nothing when no row matches, otherwise the
        ''' first row.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal useralertmappingid As Int32, ByVal connectionStringName As String) As al_UserAlertMappings
            Dim objects As List(Of al_UserAlertMappings) = Retrieve(String.Format("UserAlertMappingId = {0}", useralertmappingid), connectionStringName)

            If objects.Count = 0 Then
                Return Nothing
            Else
                Return objects.Item(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal useralertmappingid As Int32) As al_UserAlertMappings
            Return RetrieveByKey(useralertmappingid, String.Empty)
        End Function
        ''' <summary>
        ''' Walks the reader forward once and creates one object per row. Columns are read by name,
        ''' so the result set must contain all seven columns. A DBNull column leaves the matching
        ''' property as Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of al_UserAlertMappings)
            Dim objets As New List(Of al_UserAlertMappings)
            Dim al_useralertmappings As al_UserAlertMappings

            While dataReader.Read()
                al_useralertmappings = New al_UserAlertMappings
                If Not IsDBNull(dataReader("UserAlertMappingId")) Then
                    ' CInt converts the key column to Integer, which the nullable property then
                    ' stores.
                    al_useralertmappings.UserAlertMappingId = CInt(dataReader("UserAlertMappingId"))
                End If
                If Not IsDBNull(dataReader("AlertId")) Then
                    al_useralertmappings.AlertId = CInt(dataReader("AlertId"))
                End If
                If Not IsDBNull(dataReader("UserId")) Then
                    ' UserId is converted with CDec to fit the model's Decimal type; the other
                    ' numeric columns use CInt and the dates use CDate.
                    al_useralertmappings.UserId = CDec(dataReader("UserId"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    al_useralertmappings.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    al_useralertmappings.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    al_useralertmappings.LastModifyBy = CInt(dataReader("LastModifyBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    al_useralertmappings.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                
                objets.Add(al_useralertmappings)
            End While

            Return objets
        End Function

        ''' <summary>
        ''' Converts datatable to list of appropriate objects.
        ''' </summary>
        ''' <param name="dt">Datatable to be converted.</param>
        ''' <returns>List of objects.</returns>
        ''' <remarks>For each row, creates one object having the values of that row populated.</remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of al_UserAlertMappings)
            ' An empty table yields Nothing rather than an empty list, so callers must check for
            ' Nothing before iterating.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim objects As New List(Of al_UserAlertMappings)
                Dim al_useralertmappings As New al_UserAlertMappings
                ' Property metadata is read once from a template instance and reused for every
                ' row.
                Dim props As Reflection.PropertyInfo() = al_useralertmappings.GetType().GetProperties()
                For index As Integer = 0 To dt.Rows.Count - 1
                    Dim dr As DataRow = dt.Rows(index)
                    al_useralertmappings = New al_UserAlertMappings

                    ' Every public property needs a column with the same name in dt, since
                    ' dr.Item(pi.Name) is looked up for each one. Values are assigned by
                    ' reflection without conversion, so column types must be assignable to the
                    ' property types.
                    For Each pi As Reflection.PropertyInfo In props
                        If dr.Item(pi.Name) Is DBNull.Value Then
                            ' DBNull becomes Nothing, so the nullable property reads as unset.
                            pi.SetValue(al_useralertmappings, Nothing, Nothing)
                        Else
                            pi.SetValue(al_useralertmappings, dr.Item(pi.Name), Nothing)
                        End If
                    Next

                    objects.Add(al_useralertmappings)
                Next
                al_useralertmappings = Nothing
                props = Nothing
                Return objects
            End If

        End Function
        ''' <summary>
        ''' Converts list of al_UserAlertMappings objects to datatable.
        ''' </summary>
        ''' <param name="al_useralertmappingsList">List of al_UserAlertMappings objects to be converted.</param>
        ''' <returns>Datatable created from al_UserAlertMappings objects.</returns>
        Public Shared Function ToDataTable(ByVal al_useralertmappingsList As List(Of al_UserAlertMappings)) As DataTable
            ' An empty list yields Nothing rather than an empty table. The columns come from the
            ' runtime type of the first element.
            If al_useralertmappingsList.Count = 0 Then
                Return Nothing
            Else
                Dim props As Reflection.PropertyInfo() = al_useralertmappingsList(0).GetType().GetProperties()
                Dim dt As New DataTable
                For Each pi As Reflection.PropertyInfo In props
                    ' A nullable property's type name looks like
                    ' "System.Nullable`1[System.Int32]". The text from "[" onward, with the
                    ' brackets stripped, gives "System.Int32". Type.GetType resolves that name
                    ' case-insensitively without throwing, so the column holds the underlying
                    ' type.
                    If pi.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                Next
                Dim dr As DataRow
                ' Each object becomes one row, with its values written in property order.
                For Each al_useralertmappings As al_UserAlertMappings In al_useralertmappingsList
                    dr = dt.NewRow()

                    For Each pi As Reflection.PropertyInfo In props
                        ' Properties that are Nothing are stored as DBNull.Value, which is how a
                        ' DataTable represents a missing value.
                        If pi.GetValue(al_useralertmappings, Nothing) Is Nothing Then
                            dr.Item(pi.Name) = DBNull.Value
                        Else
                            dr.Item(pi.Name) = pi.GetValue(al_useralertmappings, Nothing)
                        End If
                    Next
                    dt.Rows.Add(dr)

                Next
                dr = Nothing
                props = Nothing
                Return dt
            End If
        End Function


    End Class


End Namespace
