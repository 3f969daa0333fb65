' Stands in for the bank's SQL Server, which cannot be had here: an SQLite database file (Microsoft.Data.Sqlite)
' whose tables come from schema.sql beside this file, and stored procedures that their callers define by name
' as Visual Basic bodies run on that database (they stand for the procedures that live in the bank's server).
Imports System.Collections.Concurrent
Imports System.Configuration
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.SqlClient

Namespace StandIn

    Public NotInheritable Class SqlServer
        Private Shared ReadOnly procedures As New ConcurrentDictionary(Of String, Func(Of DbCommand, SqliteCommand, DataSet))(StringComparer.OrdinalIgnoreCase)

        Private Sub New()
        End Sub

        ''' <summary>Makes the database of the named connection string anew, with the tables of schema.sql.</summary>
        Public Shared Sub CreateDatabase(connectionStringName As String)
            Dim connectionString As String = ConfigurationManager.ConnectionStrings(connectionStringName).ConnectionString
            SqliteConnection.ClearAllPools()
            IO.File.Delete(New SqliteConnectionStringBuilder(connectionString).DataSource)
            Using connection As New SqliteConnection(connectionString), schema As New IO.StreamReader(GetType(SqlServer).Assembly.GetManifestResourceStream("schema.sql"))
                connection.Open()
                Using command As SqliteCommand = connection.CreateCommand()
                    command.CommandText = schema.ReadToEnd()
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ''' <summary>Defines the stored procedure of this name. The body gets the call (its parameters, whose
        ''' output and return values it sets) and a command on the stand-in database, inside the caller's
        ''' transaction if there is one; it returns the procedure's result sets.</summary>
        Public Shared Sub DefineProcedure(name As String, body As Func(Of DbCommand, SqliteCommand, DataSet))
            procedures(name) = body
        End Sub

        Public Shared Sub DropProcedure(name As String)
            procedures.TryRemove(name, Nothing)
        End Sub

        Friend Shared Function RunProcedure(procedureCall As DbCommand, sql As SqliteCommand) As DataSet
            Dim body As Func(Of DbCommand, SqliteCommand, DataSet) = Nothing
            If Not procedures.TryGetValue(procedureCall.CommandText, body) Then
                Throw New SqliteException(String.Format("Could not find stored procedure '{0}'.", procedureCall.CommandText), 2812)
            End If
            sql.CommandTimeout = procedureCall.CommandTimeout
            Dim result As DataSet = body(procedureCall, sql)
            ' As SQL Server's client does, output values come back as the parameter's own type, cut to its size.
            For Each parameter As SqlParameter In procedureCall.Parameters
                If parameter.Direction <> ParameterDirection.Input AndAlso parameter.Value IsNot Nothing AndAlso Not IsDBNull(parameter.Value) Then
                    parameter.Value = ToClr(parameter.Value, ClrType(parameter.SqlDbType.ToString()))
                    If TypeOf parameter.Value Is String AndAlso parameter.Size > 0 AndAlso CStr(parameter.Value).Length > parameter.Size Then
                        parameter.Value = CStr(parameter.Value).Substring(0, parameter.Size)
                    End If
                End If
            Next
            Return If(result, New DataSet())
        End Function

        ''' <summary>What T-SQL reads otherwise than SQLite: the tail of a generated insert becomes SQLite's last
        ''' inserted row id, Limit (a keyword of SQLite only) a column name, and a date written as text the
        ''' form in which the stand-in stores dates.</summary>
        Friend Shared Function Translate(query As String) As String
            query = Regex.Replace(query, "\s+select\s+scope_identity\(\)\s*$", "; select last_insert_rowid()", RegexOptions.IgnoreCase)
            query = Regex.Replace(query, "(?<![\[\w@'])Limit\b(?=\s*[=<>,)])", "[Limit]", RegexOptions.IgnoreCase)
            Return Regex.Replace(query, "'\d{1,4}[-/.]\d{1,2}[-/.]\d{1,4}([ T][\d:.]+( [AP]M)?)?'",
                Function(literal)
                    Dim value As DateTime
                    If Not DateTime.TryParse(literal.Value.Trim("'"c), value) Then Return literal.Value
                    Return "'" & value.ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture) & "'"
                End Function)
        End Function

        ''' <summary>Reads every result set, each column typed as SQL Server's client would type it.</summary>
        Public Shared Function ToDataSet(reader As SqliteDataReader) As DataSet
            Dim result As New DataSet()
            Using reader
                Do
                    If reader.FieldCount = 0 Then Continue Do
                    Dim table As DataTable = result.Tables.Add("Table" & If(result.Tables.Count = 0, "", result.Tables.Count.ToString()))
                    For i As Integer = 0 To reader.FieldCount - 1
                        table.Columns.Add(reader.GetName(i), ClrType(reader.GetDataTypeName(i)))
                    Next
                    While reader.Read()
                        Dim row As DataRow = table.NewRow()
                        For i As Integer = 0 To reader.FieldCount - 1
                            row(i) = ToClr(reader.GetValue(i), table.Columns(i).DataType)
                        Next
                        table.Rows.Add(row)
                    End While
                Loop While reader.NextResult()
            End Using
            Return result
        End Function

        Private Shared Function ClrType(sqlTypeName As String) As Type
            Select Case sqlTypeName.ToLowerInvariant()
                Case "int", "integer" : Return GetType(Int32)
                Case "bigint" : Return GetType(Int64)
                Case "smallint" : Return GetType(Int16)
                Case "tinyint" : Return GetType(Byte)
                Case "bit" : Return GetType(Boolean)
                Case "decimal", "numeric", "money", "smallmoney" : Return GetType(Decimal)
                Case "float", "real" : Return GetType(Double)
                Case "date", "datetime", "datetime2", "smalldatetime" : Return GetType(DateTime)
                Case "uniqueidentifier" : Return GetType(Guid)
                Case "binary", "varbinary", "image", "timestamp", "blob" : Return GetType(Byte())
                Case "char", "nchar", "varchar", "nvarchar", "text", "ntext", "xml" : Return GetType(String)
                Case Else : Return GetType(Object)
            End Select
        End Function

        Private Shared Function ToClr(value As Object, type As Type) As Object
            If IsDBNull(value) OrElse type Is GetType(Object) OrElse type.IsInstanceOfType(value) Then Return value
            If type Is GetType(DateTime) Then Return DateTime.Parse(CStr(value), CultureInfo.InvariantCulture)
            If type Is GetType(Guid) Then Return If(TypeOf value Is Byte(), New Guid(DirectCast(value, Byte())), Guid.Parse(CStr(value)))
            Return Convert.ChangeType(value, type, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
