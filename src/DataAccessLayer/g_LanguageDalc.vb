#Region "Namespace"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data access for the g_Language table. Each write and read method first resolves a
    ''' Database from a connection string name, where Nothing or empty means the ConfigManager
    ''' default. It then builds SQL text with provider-style parameter names from BuildParameterName
    ''' and runs it either on its own or inside a caller's DbTransaction. Reads go through
    ''' BuildList, which maps reader columns onto g_Language properties by name. ToListOfObjects and
    ''' ToDataTable convert between DataTable rows and g_Language lists by reflecting over those
    ''' same property names.
    ''' </summary>
    Public Class g_LanguageDalc

        ''' <summary>
        ''' Every Insert overload forwards to the four-argument form. Overloads without a ByRef
        ''' LanguageId pass a local variable, so the identity the database assigns is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_language As g_Language)
            Dim LanguageId As Integer = 0
            Insert(g_language, Nothing, String.Empty, LanguageId)
        End Sub

        Public Shared Sub Insert(ByVal g_language As g_Language, ByVal connectionStringName As String)
            Dim LanguageId As Integer = 0
            Insert(g_language, Nothing, connectionStringName, LanguageId)
        End Sub

        ''' <summary>
        ''' Overloads taking LanguageId ByRef hand back the identity value that scope_identity()
        ''' reports after the insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_language As g_Language, ByRef LanguageId As Integer)
            Insert(g_language, Nothing, String.Empty, LanguageId)
        End Sub

        Public Shared Sub Insert(ByVal g_language As g_Language, ByVal connectionStringName As String, ByRef LanguageId As Integer)
            Insert(g_language, Nothing, connectionStringName, LanguageId)
        End Sub

        ''' <summary>
        ''' With a transaction, the insert runs on that transaction's connection, and the connection
        ''' is left open for the caller to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_language As g_Language, ByVal transaction As DbTransaction, ByRef LanguageId As Integer)
            Insert(g_language, transaction, String.Empty, LanguageId)
        End Sub

        Public Shared Sub Insert(ByVal g_language As g_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LanguageId As Integer = 0
            Insert(g_language, transaction, connectionStringName, LanguageId)
        End Sub

        Public Shared Sub Insert(ByVal g_language As g_Language, ByVal transaction As DbTransaction)
            Dim LanguageId As Integer = 0
            Insert(g_language, transaction, String.Empty, LanguageId)
        End Sub

        ' Insert overload method used if transaction is passed
        Public Shared Sub Insert(ByVal g_language As g_Language, ByVal transaction As DbTransaction, _
                                ByVal connectionStringName As String, ByRef LanguageId As Integer)
            ' Create a new Sql database object
            Dim db As Database

            ' If connectionStringName is null then create database with default connection string, otherwise
            ' create database with specified connection string name 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim o As Object

            Dim sb As New StringBuilder
            ' The column list leaves out LanguageId, so the database supplies it as the identity;
            ' the six values below follow the same order as these column names.
            sb.Append("insert into g_Language(")
            sb.Append("[Type], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sb.Append(") values( ")
            ' BuildParameterName adds the provider prefix, so on SQL Server the values list reads
            ' @Type, @Name, @CreatedBy, @CreatedOn, @LastModifiedBy, @LastModifiedOn. The same
            ' names are built again when the parameters are added below, so text and parameters
            ' match.
            sb.AppendFormat("{0}", db.BuildParameterName("Type"))
            sb.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sb.Append(")")

            ' Retrieve auto increment field.
            sb.Append(" select scope_identity()")

            ' Initialize the DbCommand object by setting the sqlCommand type with the Text 
            ' value.
            dbCommand = db.GetSqlStringCommand(sb.ToString())

            ' Add parameter to command object
            If g_language.Type.HasValue Then
                o = g_language.Type
            Else
                o = DBNull.Value
            End If
            ' The single Object o is reused for every parameter, and each branch sets it before
            ' its AddInParameter call. A property holding Nothing becomes DBNull.Value, so Insert
            ' writes NULL for that column rather than leaving it out as Update does.
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Int32, o)

            ' Add parameter to command object
            If Not (g_language.Name Is Nothing) Then
                o = g_language.Name
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, o)

            ' Add parameter to command object
            If g_language.CreatedBy.HasValue Then
                o = g_language.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

            ' Add parameter to command object
            If g_language.CreatedOn.HasValue AndAlso g_language.CreatedOn.Value <> DateTime.MinValue Then
                ' A CreatedOn equal to DateTime.MinValue is treated like no value and stored as
                ' NULL, because SQL Server datetime cannot hold year 1.
                o = g_language.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            ' Add parameter to command object
            If g_language.LastModifiedBy.HasValue Then
                o = g_language.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            ' Add parameter to command object
            If g_language.LastModifiedOn.HasValue AndAlso g_language.LastModifiedOn.Value <> DateTime.MinValue Then
                o = g_language.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            ' Use base class' ExecuteScalar method to execute the command and return the new Identity as int.
            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first row, which here is
                    ' scope_identity() for the row just inserted. SQL Server returns it as a
                    ' decimal, and CType converts it to Integer, so 42.0 becomes 42.
                    LanguageId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    ' Inside a transaction the command executes on the transaction's connection,
                    ' so the insert commits or rolls back together with the caller's other work.
                    LanguageId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If

            Catch ex As Exception
                Throw ex
            Finally

                ' The connection is closed here only when no transaction was supplied; with a
                ' transaction the caller owns the connection, which must stay open until commit or
                ' rollback.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Every Update overload forwards to the four-argument form. Leaving criteria Nothing
        ''' targets the one row whose LanguageId matches g_language.LanguageId, while a non-empty
        ''' criteria updates every row it matches.
        ''' </summary>
        Public Shared Function Update(ByVal g_language As g_Language) As Integer
            Return Update(g_language, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_language As g_Language, ByVal transaction As DbTransaction) As Integer
            Return Update(g_language, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_language As g_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(g_language, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal g_language As g_Language, ByVal criteria As String) As Integer
            Return Update(g_language, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_language As g_Language, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(g_language, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal g_language As g_Language, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(g_language, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Builds a partial update in which only properties holding a value become SET clauses, so
        ''' Nothing leaves the stored column untouched. Integer.MinValue or Date.MinValue in a
        ''' property writes NULL instead. Returns the number of affected rows, or 0 without touching
        ''' the database when no property has a value.
        ''' </summary>
        Public Shared Function Update(ByVal g_language As g_Language, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Create a new Sql database object
            Dim db As Database

            ' If connectionStringName is null or empty then create database with default connection string, otherwise
            ' create database with specified connection string name 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the DbCommand object for the given command text. For DbCommand commands,
            ' you specify parameters using the native syntax for the underlying provider, in this 
            ' case "@" for SQL Server.
            Dim dbCommand As DbCommand
            Dim sql As New StringBuilder

            ' A comma goes before a clause only if an earlier clause was appended, which keeps the
            ' list valid whichever properties are set.
            If g_language.Type.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
            End If

            If Not (g_language.Name Is Nothing) Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If g_language.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If g_language.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_language.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If g_language.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' This check runs before the update prefix is inserted, so an empty builder means
            ' there is nothing to set; an empty SET list would be invalid SQL.
            If sql.Length = 0 Then
                Return 0
            End If

            ' With only Name = "German" and LastModifiedBy = 7 set and no criteria, the text
            ' becomes update g_Language set Name = @Name, LastModifiedBy = @LastModifiedBy  where
            ' LanguageId = @LanguageId. A criteria string is appended as written, so it must be
            ' valid SQL over g_Language columns, and @LanguageId is then not bound.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  LanguageId = {0}", db.BuildParameterName("LanguageId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            sql.Insert(0, "update g_Language set ")

            ' Initialize the DbCommand object by setting the sqlCommand type with the Text 
            ' value.
            dbCommand = db.GetSqlStringCommand(sql.ToString())

            ' Add parameter to command object

            If g_language.Type.HasValue Then
                ' Parameters are added under the same conditions as the SET clauses, so each
                ' placeholder in the text gets exactly one parameter. Integer.MinValue is the
                ' sentinel that turns into NULL.
                If g_language.Type.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Int32, g_language.Type)
                End If
            End If
            If Not (g_language.Name Is Nothing) Then
                ' Name has no sentinel, and Nothing skips the column, so this method cannot set
                ' Name to NULL.
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, g_language.Name)
            End If
            If g_language.CreatedBy.HasValue Then
                If g_language.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_language.CreatedBy)
                End If
            End If
            If g_language.CreatedOn.HasValue Then
                ' Unlike the skipped case, a CreatedOn of Date.MinValue still appears in the SET
                ' clause but is bound to NULL, which clears the stored date.
                If g_language.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_language.CreatedOn)
                End If
            End If
            If g_language.LastModifiedBy.HasValue Then
                If g_language.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_language.LastModifiedBy)
                End If
            End If
            If g_language.LastModifiedOn.HasValue Then
                If g_language.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_language.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                ' LanguageId is bound only in key mode, matching the where text built above. It is
                ' never in the SET list, so the identity value is never changed.
                db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Int32, g_language.LanguageId)
            End If
            Dim returnValue As Integer
            Try
                ' Use ExecuteNonQuery to run the command and return the number of rows affected
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns how many rows the update changed: 1 or 0 in key
                    ' mode, or any count with a criteria string.
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same connection ownership rule as Insert: the connection is closed here only
                ' when no transaction was given.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function

        '' Delete Methods 
        Public Shared Function Delete(ByVal g_language As g_Language) As Integer
            ' Overloads taking a g_Language pass Nothing as criteria and remove the row by its
            ' LanguageId. Overloads taking a criteria string pass Nothing for the object, which
            ' the four-argument form reads only when criteria is empty.
            Return Delete(g_language, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal g_language As g_Language, ByVal transaction As DbTransaction) As Integer
            Return Delete(g_language, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal g_language As g_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(g_language, Nothing, transaction, connectionStringName)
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
        ''' Deletes by key using g_language.LanguageId when criteria is empty, and otherwise by the
        ''' caller's where text. For example, Delete("Type = 2") runs delete from g_Language where
        ''' Type = 2. Returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal g_language As g_Language, ByVal criteria As String, ByVal transaction As DbTransaction, _
                               ByVal connectionStringName As String) As Integer
            ' Create a new Sql database object
            Dim db As Database

            ' If connectionStringName is null or empty then create database with default connection string, otherwise
            ' create database with specified connection string name 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sb As New StringBuilder
            sb.AppendFormat("delete from g_Language")
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where LanguageId =  {0}", db.BuildParameterName("LanguageId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If

            ' Initialize the DbCommand object by setting the sqlCommand type with the Text 
            ' value.
            dbCommand = db.GetSqlStringCommand(sb.ToString())

            ' Add parameter to command object
            If String.IsNullOrEmpty(criteria) Then
                ' g_language is read only here, so it must not be Nothing when criteria is empty.
                db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Int32, g_language.LanguageId)
            End If

            Dim returnValue As Integer
            Try
                ' Use ExecuteNonQuery to run the command and return the number of rows affected
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function

        '' Select Methods 
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_Language)
            ' Reads rows with select *, optionally filtered by the caller's where text, and maps
            ' them through BuildList. An empty result gives an empty list, not Nothing.
            Dim db As Database
            Dim sql As String = "select * from g_Language"

            If (Not String.IsNullOrEmpty(criteria)) Then
                sql += " where " + criteria
            End If

            ' If connectionStringName is null then create database with default connection string, otherwise
            ' create database with specified connection string name 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbReader As DbDataReader = Nothing
            Try
                ' Return evaluates BuildList first, so the list is complete before the Finally
                ' block closes the reader, and the reader is closed even when mapping throws.
                dbReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dbReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the data reader object
                If (Not (dbReader) Is Nothing AndAlso (Not (dbReader.IsClosed))) Then
                    dbReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of g_Language)
            ' With no arguments, Retrieve returns every row from the default connection; assigning
            ' to the function name sets the return value.
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_Language)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(ByVal languageid As Integer, ByVal connectionStringName As String) As g_Language
            Dim arraylist As List(Of g_Language)
            ' The key is formatted into the criteria text, so languageid 5 gives where LanguageId
            ' = 5. Only the first match is returned, and Nothing when there is no match.
            arraylist = Retrieve(String.Format("LanguageId = {0}", languageid), connectionStringName)

            If arraylist.Count = 0 Then
                Return Nothing
            End If

            Return arraylist(0)
        End Function


        Public Shared Function RetrieveByKey(ByVal languageid As Integer) As g_Language
            Return RetrieveByKey(languageid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each reader row to a new g_Language by column name, and a DBNull column leaves that
        ''' property at Nothing. The reader must expose all seven named columns or the indexer
        ''' throws. The loop stops when Read returns False, and closing the reader is left to the
        ''' caller.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_Language)
            Dim values As New List(Of g_Language)
            Dim g_language As g_Language
            Do While dataReader.Read()
                g_language = New g_Language()
                If (Not IsDBNull(dataReader("LanguageId"))) Then
                    g_language.LanguageId = CType(dataReader("LanguageId"), Integer)
                End If
                If (Not IsDBNull(dataReader("Type"))) Then
                    g_language.Type = CType(dataReader("Type"), Integer)
                End If
                If (Not IsDBNull(dataReader("Name"))) Then
                    g_language.Name = CType(dataReader("Name"), String)
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    g_language.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    g_language.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    g_language.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    g_language.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If
                values.Add(g_language)
            Loop
            Return values
        End Function


        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_Language)
            ' Returns Nothing for an empty table, unlike BuildList, which returns an empty list,
            ' so callers must check for Nothing.
            If dt.Rows.Count = 0 Then Return Nothing

            Dim g_languageList As List(Of g_Language) = New List(Of g_Language)
            Dim g_language As New g_Language
            ' The property list is read once from a template instance and reused for every row.
            ' Every public property name must be a column in dt, or row(name) throws.
            Dim pi As System.Reflection.PropertyInfo() = g_language.GetType().GetProperties()
            Dim row As System.Data.DataRow
            Dim i As Integer = 0
            Do While (i < dt.Rows.Count)
                row = dt.Rows(i)
                g_language = New g_Language

                For Each aPropertyInfo As System.Reflection.PropertyInfo In pi
                    ' DBNull becomes Nothing, so nullable properties read as having no value.
                    ' Other values are passed through as they are and must be assignable to the
                    ' property type, such as an Int32 column for Integer?.
                    If row(aPropertyInfo.Name) Is System.DBNull.Value Then
                        aPropertyInfo.SetValue(g_language, Nothing, Nothing)
                    Else
                        aPropertyInfo.SetValue(g_language, row(aPropertyInfo.Name), Nothing)
                    End If
                Next
                g_languageList.Add(g_language)
                i = (i + 1)
            Loop
            g_language = Nothing
            pi = Nothing
            Return g_languageList
        End Function

        Public Shared Function ToDataTable(ByVal g_languageList As List(Of g_Language)) As DataTable
            ' Returns Nothing for an empty list. The column layout comes from the runtime type of
            ' the first element, and every element is read through those same properties.
            If g_languageList.Count = 0 Then Return Nothing

            Dim pi As System.Reflection.PropertyInfo() = g_languageList(0).GetType().GetProperties()
            Dim dataTable As New DataTable()

            Dim i As Integer = 0
            Do While (i < pi.Length)
                Dim aPropertyInfo As System.Reflection.PropertyInfo = pi(i)
                If aPropertyInfo.PropertyType.IsGenericType Then
                    ' DataColumn does not accept Nullable types, so the underlying type name is
                    ' cut out of the type's string form. Integer? prints as
                    ' System.Nullable`1[System.Int32]; the text from the first [ is
                    ' [System.Int32]; removing the brackets leaves System.Int32, which
                    ' Type.GetType resolves ignoring case and without throwing.
                    dataTable.Columns.Add(New DataColumn(aPropertyInfo.Name, Type.GetType(aPropertyInfo.PropertyType.ToString().Substring(aPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable.Columns.Add(New DataColumn(aPropertyInfo.Name, aPropertyInfo.PropertyType))
                End If
                i = (i + 1)
            Loop

            Dim dataRow As System.Data.DataRow
            Dim localg_language As g_Language
            i = 0
            Do While (i < g_languageList.Count)
                localg_language = g_languageList(i)
                dataRow = dataTable.NewRow()

                For Each aPropertyInfo As System.Reflection.PropertyInfo In pi
                    ' Nothing values, including empty nullables, become DBNull.Value. A nullable
                    ' that holds a value comes back boxed as its underlying type and is stored as
                    ' it is.
                    If (aPropertyInfo.GetValue(localg_language, Nothing) Is Nothing) Then
                        dataRow(aPropertyInfo.Name) = DBNull.Value
                    Else
                        dataRow(aPropertyInfo.Name) = aPropertyInfo.GetValue(localg_language, Nothing)
                    End If
                Next
                dataTable.Rows.Add(dataRow)
                i = (i + 1)
            Loop
            dataRow = Nothing
            pi = Nothing
            Return dataTable
        End Function
    End Class
End Namespace
