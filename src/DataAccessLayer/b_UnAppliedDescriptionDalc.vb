' Maps rows of the b_UnAppliedDescription table to and from b_UnAppliedDescription objects, using
' shared methods for insert, update, delete and select, plus reflection-based conversion to and
' from DataTable. Each data method picks its Database from the given connection string name, or
' from ConfigManager.ConnectionStringName when that name is empty. It builds SQL text with
' provider-formatted parameter names and runs it either on its own or inside a caller's
' DbTransaction. The short overloads only fill in defaults and forward to one full overload per
' operation. Update and Delete target the row by UnAppliedDescriptionId unless a criteria string
' is given, in which case that text becomes the where clause verbatim; Retrieve and RetrieveByKey
' read rows through BuildList.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

    ''' <summary>
    ''' Has no fields, and each call creates its own Database and command, so calls share nothing
    ''' except a transaction that the caller passes in.
    ''' </summary>
    Public Class b_UnAppliedDescriptionDalc


        ''' <summary>
        ''' Inserts and discards the generated key. The short Insert overloads differ only in which
        ''' of transaction, connection name and key output they expose; the missing ones are passed
        ''' as Nothing, String.Empty or a throwaway local.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription)

            Dim UnAppliedDescriptionId As Integer = 0
            Insert(b_unapplieddescription, CType(Nothing, DbTransaction), String.Empty, UnAppliedDescriptionId)

        End Sub

        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal connectionStringName As String)

            Dim UnAppliedDescriptionId As Integer = 0
            Insert(b_unapplieddescription, CType(Nothing, DbTransaction), connectionStringName, UnAppliedDescriptionId)

        End Sub

        ''' <summary>
        ''' Use this form when the caller needs the new key. UnAppliedDescriptionId is written back
        ''' through ByRef only once ExecuteScalar has returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByRef UnAppliedDescriptionId As Integer)

            Insert(b_unapplieddescription, CType(Nothing, DbTransaction), String.Empty, UnAppliedDescriptionId)

        End Sub

        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal connectionStringName As String, ByRef UnAppliedDescriptionId As Integer)

            Insert(b_unapplieddescription, CType(Nothing, DbTransaction), connectionStringName, UnAppliedDescriptionId)

        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction while building the Database from the default
        ''' connection string name.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction, ByRef UnAppliedDescriptionId As Integer)

            Insert(b_unapplieddescription, transaction, String.Empty, UnAppliedDescriptionId)

        End Sub

        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim UnAppliedDescriptionId As Integer = 0
            Insert(b_unapplieddescription, transaction, connectionStringName, UnAppliedDescriptionId)

        End Sub

        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction)

            Dim UnAppliedDescriptionId As Integer = 0
            Insert(b_unapplieddescription, transaction, String.Empty, UnAppliedDescriptionId)

        End Sub


        ''' <summary>
        ''' Inserts the five data columns in one statement and reads back the identity value into
        ''' UnAppliedDescriptionId. Any UnAppliedDescriptionId already on the object is ignored,
        ''' because the key column is not in the insert list, and the object itself is not updated
        ''' with the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UnAppliedDescriptionId As Integer)

            Dim db As Database

            ' An empty or Nothing name falls back to the configured default, which is why the
            ' forwarding overloads pass String.Empty to mean the default database.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim parameterValue As Object
            Dim sqlCommand As New StringBuilder

            sqlCommand.Append("insert into b_UnAppliedDescription(")
            sqlCommand.Append("[UnAppliedDescription], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. The same call is used again
            ' when the parameters are added, so placeholder text and parameter names match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("UnAppliedDescription"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' The select runs in the same batch, so ExecuteScalar returns SCOPE_IDENTITY(), the
            ' identity generated by this insert in this scope, rather than one produced by a
            ' trigger or another session.
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Nothing is sent as NULL, while an empty string is stored as an empty string. Unlike
            ' Update, Insert sends Integer.MinValue as an ordinary value; DateTime.MinValue goes as NULL.
            If (Not b_unapplieddescription.UnAppliedDescription Is Nothing) Then
                parameterValue = b_unapplieddescription.UnAppliedDescription
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("UnAppliedDescription"), DbType.[String], parameterValue)
            ' A Nullable that has a value boxes to the plain Integer or DateTime, so the parameter
            ' receives the underlying value; one without a value is sent as DBNull and the column
            ' gets NULL.
            If (b_unapplieddescription.CreatedBy.HasValue) Then
                parameterValue = b_unapplieddescription.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.[Int32], parameterValue)
            If (b_unapplieddescription.CreatedOn.HasValue) Then
                parameterValue = b_unapplieddescription.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.[DateTime], parameterValue)
            If (b_unapplieddescription.LastModifiedBy.HasValue) Then
                parameterValue = b_unapplieddescription.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], parameterValue)
            If (b_unapplieddescription.LastModifiedOn.HasValue) Then
                parameterValue = b_unapplieddescription.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], parameterValue)
            Try

                If transaction Is Nothing Then
                    ' CType converts the scalar to Integer; SQL Server returns SCOPE_IDENTITY() as
                    ' a decimal. When a transaction is given, the command runs on that
                    ' transaction's connection.
                    UnAppliedDescriptionId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    UnAppliedDescriptionId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If

            Catch ex As System.Exception

                Throw ex

            Finally
                ' The connection is closed here only when no transaction was passed. With a
                ' transaction, the connection belongs to the caller, who must keep it open until
                ' commit or rollback.
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub


        ''' <summary>
        ''' Key-based update: Nothing criteria makes the full overload match the row by the object's
        ''' UnAppliedDescriptionId.
        ''' </summary>
        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription) As Integer

            Return Update(b_unapplieddescription, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)

        End Function

        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction) As Integer

            Return Update(b_unapplieddescription, CType(Nothing, String), transaction, String.Empty)

        End Function

        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Update(b_unapplieddescription, CType(Nothing, String), transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' With criteria, the text is the whole where clause and the object's
        ''' UnAppliedDescriptionId is not read. Every matching row gets the same set values.
        ''' </summary>
        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal criteria As String) As Integer

            Return Update(b_unapplieddescription, criteria, CType(Nothing, DbTransaction), String.Empty)

        End Function

        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(b_unapplieddescription, criteria, CType(Nothing, DbTransaction), connectionStringName)

        End Function

        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(b_unapplieddescription, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Builds a set list from only the fields that hold a value and returns the number of rows
        ''' changed. If no field holds a value, no statement is sent and 0 is returned.
        ''' </summary>
        Public Shared Function Update(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


            Dim db As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder


            ' Each field takes part only if it has a value (a non-Nothing string, or HasValue on
            ' the Nullable), so omitted fields keep their stored values. The same five tests are
            ' repeated below when adding parameters, and the two groups must stay in step or a
            ' placeholder would lack its parameter.
            If Not (b_unapplieddescription.UnAppliedDescription Is Nothing) Then

                ' A comma goes in only when the builder already holds an item, so the list never
                ' starts with a separator. Example: with only CreatedBy and LastModifiedOn set,
                ' and SQL Server's @ prefix, this gives "CreatedBy = @CreatedBy, LastModifiedOn =
                ' @LastModifiedOn".
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("UnAppliedDescription = {0}", db.BuildParameterName("UnAppliedDescription"))
            End If


            If (b_unapplieddescription.CreatedBy.HasValue) Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If


            If (b_unapplieddescription.CreatedOn.HasValue) Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If


            If (b_unapplieddescription.LastModifiedBy.HasValue) Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If


            If (b_unapplieddescription.LastModifiedOn.HasValue) Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' The check must come before the where clause is appended, since after that the
            ' builder is never empty.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' UnAppliedDescriptionId is never in the set list, so the key itself cannot be changed
            ' through this method.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  UnAppliedDescriptionId = {0}", db.BuildParameterName("UnAppliedDescriptionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The update prefix is inserted at position 0 only after the set list and where clause
            ' are built. This keeps the comma test above simple, because the builder holds only
            ' set items while they are appended.
            sqlCommand.Insert(0, "update b_UnAppliedDescription set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            If Not (b_unapplieddescription.UnAppliedDescription Is Nothing) Then

                db.AddInParameter(dbCommand, db.BuildParameterName("UnAppliedDescription"), DbType.[String], b_unapplieddescription.UnAppliedDescription)
            End If


            If (b_unapplieddescription.CreatedBy.HasValue) Then

                ' Integer.MinValue marks "write NULL to this column", since HasValue alone only
                ' decides whether the column takes part. Example: CreatedBy = Integer.MinValue
                ' writes NULL, CreatedBy = Nothing leaves the column unchanged, and CreatedBy = 5
                ' writes 5.
                If (b_unapplieddescription.CreatedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.[Int32], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.[Int32], b_unapplieddescription.CreatedBy)
                End If
            End If


            If (b_unapplieddescription.CreatedOn.HasValue) Then

                ' DateTime.MinValue plays the same role for the date columns, because a Nullable
                ' without a value is skipped instead of written as NULL.
                If (b_unapplieddescription.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.[DateTime], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.[DateTime], b_unapplieddescription.CreatedOn)
                End If
            End If


            If (b_unapplieddescription.LastModifiedBy.HasValue) Then

                If (b_unapplieddescription.LastModifiedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], b_unapplieddescription.LastModifiedBy)
                End If
            End If


            If (b_unapplieddescription.LastModifiedOn.HasValue) Then

                If (b_unapplieddescription.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], b_unapplieddescription.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only on the key path, matching the placeholder appended
            ' above; with criteria, the command has no such placeholder.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UnAppliedDescriptionId"), DbType.[Int32], b_unapplieddescription.UnAppliedDescriptionId)
            End If

            Dim retValue As Integer = 0
            Try
                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery returns the number of rows affected, so a 0 result means the
                    ' where clause matched nothing.
                    retValue = db.ExecuteNonQuery(dbCommand)
                Else
                    retValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As System.Exception

                Throw ex

            Finally
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return retValue

        End Function

        ''' <summary>
        ''' Key-based delete: the object must not be Nothing here, because its
        ''' UnAppliedDescriptionId becomes the parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal b_unapplieddescription As b_UnAppliedDescription) As Integer

            Return Delete(b_unapplieddescription, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)

        End Function

        Public Shared Function Delete(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction) As Integer

            Return Delete(b_unapplieddescription, CType(Nothing, String), transaction, String.Empty)

        End Function

        Public Shared Function Delete(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(b_unapplieddescription, CType(Nothing, String), transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Criteria-only deletes pass Nothing for the object. This works because the full overload
        ''' reads the object only when criteria is empty, and every row matching the text is
        ''' removed.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Return Delete(CType(Nothing, b_UnAppliedDescription), criteria, CType(Nothing, DbTransaction), String.Empty)

        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Delete(CType(Nothing, b_UnAppliedDescription), criteria, CType(Nothing, DbTransaction), connectionStringName)

        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Delete(CType(Nothing, b_UnAppliedDescription), criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Returns the number of rows removed. An empty criteria deletes by the object's key, never
        ''' the whole table, while a non-empty criteria is used verbatim after "where".
        ''' </summary>
        Public Shared Function Delete(ByVal b_unapplieddescription As b_UnAppliedDescription, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


            Dim db As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from b_UnAppliedDescription")
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where UnAppliedDescriptionId =  {0}", db.BuildParameterName("UnAppliedDescriptionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UnAppliedDescriptionId"), DbType.[Int32], b_unapplieddescription.UnAppliedDescriptionId)
            End If

            Dim retValue As Integer = 0
            Try
                If (transaction Is Nothing) Then
                    retValue = db.ExecuteNonQuery(dbCommand)
                Else
                    retValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As System.Exception

                Throw ex

            Finally
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return retValue

        End Function

        ''' <summary>
        ''' Builds "select * from b_UnAppliedDescription" and adds " where " plus the criteria when
        ''' criteria is not empty, so an empty criteria returns every row. On success, the result is
        ''' a list that is empty when nothing matches.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_UnAppliedDescription)

            Dim query As String = "select * from b_UnAppliedDescription"
            If Not (String.IsNullOrEmpty(criteria)) Then
                query += " where " + criteria
            End If

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
                ' BuildList reads the whole result before the return value is settled. The Finally
                ' block can therefore close the reader without losing rows.
                Return BuildList(dataReader)

            Catch ex As System.Exception

                Throw ex

            Finally
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Loads every row using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_UnAppliedDescription)

            Return Retrieve(String.Empty, String.Empty)

        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_UnAppliedDescription)

            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' Formats the integer key into the criteria; for example, key 42 gives
        ''' "UnAppliedDescriptionId = 42". Returns Nothing when no row has the key, and the first
        ''' row in reader order if several do.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal unapplieddescriptionid As Integer, ByVal connectionStringName As String) As b_UnAppliedDescription

            Dim b_unapplieddescription As List(Of b_UnAppliedDescription) = Retrieve(String.Format("UnAppliedDescriptionId = {0}", unapplieddescriptionid), connectionStringName)
            If b_unapplieddescription.Count = 0 Then
                Return Nothing
            End If
            Return b_unapplieddescription(0)

        End Function

        Public Shared Function RetrieveByKey(ByVal unapplieddescriptionid As Integer) As b_UnAppliedDescription

            Return RetrieveByKey(unapplieddescriptionid, String.Empty)

        End Function


        ''' <summary>
        ''' Reads every row into a new object, and a DBNull column leaves the matching property as
        ''' Nothing. Columns are read by name, so the result set must contain all six named columns
        ''' or the reader's indexer throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_UnAppliedDescription)

            Dim b_unapplieddescriptionList As New List(Of b_UnAppliedDescription)
            Dim b_unapplieddescription As b_UnAppliedDescription
            While dataReader.Read()
                b_unapplieddescription = New b_UnAppliedDescription()
                If Not IsDBNull(dataReader("UnAppliedDescriptionId")) Then
                    b_unapplieddescription.UnAppliedDescriptionId = CInt(dataReader("UnAppliedDescriptionId"))
                End If
                If Not IsDBNull(dataReader("UnAppliedDescription")) Then
                    b_unapplieddescription.UnAppliedDescription = CStr(dataReader("UnAppliedDescription"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_unapplieddescription.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_unapplieddescription.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_unapplieddescription.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_unapplieddescription.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                b_unapplieddescriptionList.Add(b_unapplieddescription)
            End While

            Return b_unapplieddescriptionList

        End Function

        ''' <summary>
        ''' Converts each DataRow into an object by matching every public property of
        ''' b_UnAppliedDescription to a column with the same name. An empty table gives Nothing
        ''' rather than an empty list. DBNull becomes Nothing, and other values go to SetValue
        ''' unconverted, so each column's type must match its property's underlying type, for
        ''' example an Int32 column for a Nullable(Of Integer) property.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_UnAppliedDescription)

            If dt.Rows.Count = 0 Then
                Return Nothing
            Else

                Dim b_unapplieddescriptionList As New List(Of b_UnAppliedDescription)
                Dim b_unapplieddescription As New b_UnAppliedDescription()

                ' The property list is read once and reused for every row, since all rows map to
                ' the same type.
                Dim properties() As System.Reflection.PropertyInfo = b_unapplieddescription.[GetType]().GetProperties()
                Dim dr As DataRow

                For intCounter As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(intCounter)
                    b_unapplieddescription = New b_UnAppliedDescription()

                    For Each [property] As System.Reflection.PropertyInfo In [properties]
                        If dr([property].Name) Is DBNull.Value Then
                            [property].SetValue(b_unapplieddescription, Nothing, Nothing)
                        Else
                            [property].SetValue(b_unapplieddescription, dr([property].Name), Nothing)
                        End If
                    Next
                    b_unapplieddescriptionList.Add(b_unapplieddescription)
                Next

                b_unapplieddescription = Nothing
                properties = Nothing

                Return b_unapplieddescriptionList

            End If

        End Function


        ''' <summary>
        ''' Builds a DataTable whose columns are the public properties of the first item's runtime
        ''' type, then adds one row per item. An empty list gives Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_unapplieddescriptionList As List(Of b_UnAppliedDescription)) As DataTable

            If b_unapplieddescriptionList.Count = 0 Then
                Return Nothing
            Else

                Dim properties() As System.Reflection.PropertyInfo = b_unapplieddescriptionList(0).[GetType]().GetProperties()

                Dim dtb_UnAppliedDescription As New DataTable()
                Dim intCounter As Integer = 0
                While intCounter < properties.Length
                    Dim [property] As System.Reflection.PropertyInfo = properties(intCounter)
                    ' A DataColumn cannot have a Nullable type, so the underlying type is parsed
                    ' from the type's name. Example: Nullable(Of Integer) prints as
                    ' "System.Nullable`1[System.Int32]"; the substring from "[" is
                    ' "[System.Int32]", and stripping the brackets leaves "System.Int32".
                    ' Type.GetType then resolves that name with throwOnError False and ignoreCase
                    ' True.
                    If [property].PropertyType.IsGenericType Then
                        dtb_UnAppliedDescription.Columns.Add(New DataColumn([property].Name, System.Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dtb_UnAppliedDescription.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                    intCounter += 1
                End While

                intCounter = 0

                Dim b_unapplieddescription As b_UnAppliedDescription
                Dim dr As DataRow

                While intCounter < b_unapplieddescriptionList.Count
                    b_unapplieddescription = b_unapplieddescriptionList(intCounter)
                    dr = dtb_UnAppliedDescription.NewRow()

                    For Each [property] As System.Reflection.PropertyInfo In [properties]
                        ' A Nullable without a value boxes to Nothing and takes this branch,
                        ' becoming DBNull, which DataTable uses for a missing value.
                        If [property].GetValue(b_unapplieddescription, Nothing) Is Nothing Then
                            dr([property].Name) = DBNull.Value
                        Else
                            dr([property].Name) = [property].GetValue(b_unapplieddescription, Nothing)
                        End If
                    Next

                    dtb_UnAppliedDescription.Rows.Add(dr)
                    intCounter += 1
                End While

                dr = Nothing
                properties = Nothing

                Return dtb_UnAppliedDescription

            End If

        End Function

    End Class

End Namespace
