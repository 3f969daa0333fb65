#Region " Imports "

Imports System
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    #Region " b_PassBookFormatsDalc Class "

    Public Class b_PassBookFormatsDalc

#Region " Insert Methods "

        ''' <summary>
        ''' Uses the configured default connection and no transaction, and drops the new identity
        ''' value, since the local that receives it is never read.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats)
            ' Assigning Nothing to an Integer gives 0; this local exists only to receive the ByRef
            ' key from the master overload.
            Dim PassBookFormatId As Integer = Nothing
            Insert(b_passbookformats, Nothing, String.Empty, PassBookFormatId)
        End Sub

        ''' <summary>
        ''' Takes a named connection string; a null or empty name falls back to the configured
        ''' default in the master overload.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByVal connectionStringName As String)
            Dim PassBookFormatId As Integer = Nothing
            Insert(b_passbookformats, Nothing, connectionStringName, PassBookFormatId)
        End Sub

        ''' <summary>
        ''' Returns the new row's identity through PassBookFormatId; the passed object's own key
        ''' property is not updated.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByRef PassBookFormatId As Integer)
            Insert(b_passbookformats, Nothing, String.Empty, PassBookFormatId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByVal connectionStringName As String, ByRef PassBookFormatId As Integer)
            Insert(b_passbookformats, Nothing, connectionStringName, PassBookFormatId)
        End Sub

        ''' <summary>
        ''' Passing a transaction makes the insert part of the caller's unit of work; the caller
        ''' commits or rolls back and owns its connection.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction, ByRef PassBookFormatId As Integer)
            Insert(b_passbookformats, transaction, String.Empty, PassBookFormatId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim PassBookFormatId As Integer = Nothing
            Insert(b_passbookformats, transaction, connectionStringName, PassBookFormatId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction)
            Dim PassBookFormatId As Integer = Nothing
            Insert(b_passbookformats, transaction, String.Empty, PassBookFormatId)
        End Sub

        ''' <summary>
        ''' Every other Insert overload ends here. It builds an INSERT of the six non-key columns
        ''' followed by "select scope_identity()", so one round trip both writes the row and returns
        ''' the identity the database generated for PassBookFormatId.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PassBookFormatId As Integer)
            Dim db As Database
            ' A null or empty name means the connection string named by
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim params As Object
            Dim sql As New StringBuilder()

            ' The column list and the values list must stay in the same order; the key column is
            ' left out because the database assigns it.
            sql.Append("insert into b_PassBookFormats(")
            sql.Append("[FormatName], [AccountTypeCode], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (for a SQL Server database,
            ' "@FormatName"), so the same call must be used here and in AddInParameter below or
            ' the placeholder gets no value.
            sql.AppendFormat("{0}", db.BuildParameterName("FormatName"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AccountTypeCode"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")
            ' scope_identity() returns the identity created in the current scope, so a trigger
            ' inserting into another table does not change the value read back.
            sql.Append(" select scope_identity()")

            cmd = db.GetSqlStringCommand(sql.ToString())

            ' Every column is always sent: a missing value becomes DBNull, so the column is stored
            ' as NULL rather than left out of the statement.
            If (Not b_passbookformats.FormatName Is Nothing) Then
                params = b_passbookformats.FormatName
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FormatName"), DbType.String, params)
            If (b_passbookformats.AccountTypeCode.HasValue) Then
                params = b_passbookformats.AccountTypeCode
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountTypeCode"), DbType.Int32, params)
            If (b_passbookformats.CreatedBy.HasValue) Then
                params = b_passbookformats.CreatedBy
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, params)
            ' For dates, DateTime.MinValue also counts as no value; e.g. CreatedOn =
            ' DateTime.MinValue inserts NULL. The Int32 columns have no such sentinel here, so
            ' Int32.MinValue is written as that number.
            If (b_passbookformats.CreatedOn.HasValue AndAlso b_passbookformats.CreatedOn.Value <> DateTime.MinValue) Then
                params = b_passbookformats.CreatedOn
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)
            If (b_passbookformats.LastModifiedBy.HasValue) Then
                params = b_passbookformats.LastModifiedBy
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, params)
            If (b_passbookformats.LastModifiedOn.HasValue AndAlso b_passbookformats.LastModifiedOn.Value <> DateTime.MinValue) Then
                params = b_passbookformats.LastModifiedOn
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)

            ' ExecuteScalar returns the first column of the first row, which is the
            ' scope_identity() result; CInt turns it into an Integer, e.g. a returned 42 sets
            ' PassBookFormatId to 42.
            Try
                If (transaction Is Nothing) Then
                    PassBookFormatId = CInt(db.ExecuteScalar(cmd))
                Else
                    PassBookFormatId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is touched only when no transaction was given; with a transaction
                ' the connection belongs to the caller and must stay open until it commits.
                If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region " Update Methods "

        ''' <summary>
        ''' Overloads without criteria match the row by b_passbookformats.PassBookFormatId. All of
        ''' them end in the master Update and return the affected row count.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats) As Integer
            Return Update(b_passbookformats, Nothing, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction) As Integer
            Return Update(b_passbookformats, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_passbookformats, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the text becomes the whole WHERE condition and the object's key is
        ''' ignored, so one call can change many rows.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats, ByVal criteria As String) As Integer
            Return Update(b_passbookformats, criteria, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_passbookformats, criteria, Nothing, connectionStringName)
        End Function

        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_passbookformats, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Writes only the properties that carry a value: Nothing or HasValue = False leaves that
        ''' column unchanged, while Int32.MinValue or DateTime.MinValue sets it to NULL. The SET
        ''' list is built first, then the WHERE clause, and the "update ... set" prefix is inserted
        ''' at the front last.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_passbookformats As b_PassBookFormats, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sql As New StringBuilder

            If (Not b_passbookformats.FormatName Is Nothing) Then
                ' A comma is added only once an assignment is already present, so the first
                ' assignment has no leading comma.
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("FormatName = {0}", db.BuildParameterName("FormatName"))
            End If
            If (b_passbookformats.AccountTypeCode.HasValue) Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("AccountTypeCode = {0}", db.BuildParameterName("AccountTypeCode"))
            End If
            If (b_passbookformats.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (b_passbookformats.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (b_passbookformats.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (b_passbookformats.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' No property had a value, so there is nothing to set; 0 is returned and no command is
            ' built or run.
            If sql.Length = 0 Then
                Return 0
            End If

            ' Example: with only AccountTypeCode = 3 set and no criteria, a SQL Server database
            ' gets "update b_PassBookFormats set AccountTypeCode = @AccountTypeCode  where
            ' PassBookFormatId = @PassBookFormatId".
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  PassBookFormatId = {0}", db.BuildParameterName("PassBookFormatId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix goes in last because whether an update happens at all is known only after
            ' the SET list is built.
            sql.Insert(0, "update b_PassBookFormats set ")

            cmd = db.GetSqlStringCommand(sql.ToString())

            ' Parameters are added under exactly the same conditions as the SET clauses above; a
            ' mismatch would leave a placeholder without a value. FormatName has no NULL sentinel,
            ' so this method can set it to any string but not to NULL.
            If (Not b_passbookformats.FormatName Is Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("FormatName"), DbType.String, b_passbookformats.FormatName)
            End If
            If (b_passbookformats.AccountTypeCode.HasValue) Then
                ' Int32.MinValue is the sentinel for NULL; e.g. AccountTypeCode = Int32.MinValue
                ' sends DBNull and clears the column.
                If (b_passbookformats.AccountTypeCode.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountTypeCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountTypeCode"), DbType.Int32, b_passbookformats.AccountTypeCode)
                End If
            End If
            If (b_passbookformats.CreatedBy.HasValue) Then
                If (b_passbookformats.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_passbookformats.CreatedBy)
                End If
            End If
            If (b_passbookformats.CreatedOn.HasValue) Then
                If (b_passbookformats.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_passbookformats.CreatedOn)
                End If
            End If
            If (b_passbookformats.LastModifiedBy.HasValue) Then
                If (b_passbookformats.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_passbookformats.LastModifiedBy)
                End If
            End If
            If (b_passbookformats.LastModifiedOn.HasValue) Then
                If (b_passbookformats.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_passbookformats.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only when the WHERE clause built above refers to it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("PassBookFormatId"), DbType.Int32, b_passbookformats.PassBookFormatId)
            End If

            ' ExecuteNonQuery returns the number of rows changed, which is 0 when no row matched.
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes by the object's PassBookFormatId, so the object must not be Nothing.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_passbookformats As b_PassBookFormats) As Integer
            Return Delete(b_passbookformats, Nothing, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_passbookformats, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal b_passbookformats As b_PassBookFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_passbookformats, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the object, so criteria must be non-empty.
        ''' With empty criteria the master reads the key from that Nothing object and throws a
        ''' NullReferenceException.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Issues "delete from b_PassBookFormats" plus either the key condition or the caller's
        ''' criteria, and returns the number of rows removed.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_passbookformats As b_PassBookFormats, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            Dim sql As New StringBuilder()
            sql.AppendFormat("delete from b_PassBookFormats")

            ' Criteria takes precedence over the object; when criteria is given, the object's key
            ' is neither used nor bound.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where PassBookFormatId =  {0}", db.BuildParameterName("PassBookFormatId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sql.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("PassBookFormatId"), DbType.Int32, b_passbookformats.PassBookFormatId)
            End If

            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' Reads every column of the matching rows, or of the whole table when criteria is empty.
        ''' Criteria is appended as raw SQL text with no parameters, so any literal values in it
        ''' must already be written in SQL form.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_PassBookFormats)
            Dim db As Database
            Dim sql As String = "select * from b_PassBookFormats"
            If Not String.IsNullOrEmpty(criteria) Then
                sql = sql & " where " & criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader is closed in Finally whether BuildList succeeds or throws; BuildList
                ' has consumed all rows before Return hands back the list.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns the whole table from the default connection.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of b_PassBookFormats)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_PassBookFormats)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Builds criteria such as "PassBookFormatId = 7" from the integer, so no quoting is
        ''' needed. Returns the first match, or Nothing when no row has that key.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal passbookformatid As Integer, ByVal connectionStringName As String) As b_PassBookFormats
            Dim alist As List(Of b_PassBookFormats) = Retrieve(String.Format("PassBookFormatId = {0}", passbookformatid), connectionStringName)
            If alist.Count = 0 Then Return Nothing
            Return alist(0)
        End Function

        Public Overloads Shared Function RetrieveByKey(ByVal passbookformatid As Integer) As b_PassBookFormats
            Return RetrieveByKey(passbookformatid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps reader rows to objects by column name, so the result set must contain all seven
        ''' columns. A NULL column leaves that property at its default instead of assigning it.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_PassBookFormats)
            Dim alist As New List(Of b_PassBookFormats)
            Dim val As b_PassBookFormats
            ' Read advances one row and returns False after the last one, so an empty result gives
            ' an empty list rather than Nothing.
            While dataReader.Read()
                val = New b_PassBookFormats()
                If Not IsDBNull(dataReader("PassBookFormatId")) Then
                    val.PassBookFormatId = CInt(dataReader("PassBookFormatId"))
                End If
                If Not IsDBNull(dataReader("FormatName")) Then
                    val.FormatName = CStr(dataReader("FormatName"))
                End If
                If Not IsDBNull(dataReader("AccountTypeCode")) Then
                    val.AccountTypeCode = CInt(dataReader("AccountTypeCode"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    val.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate converts the database date value to a Date for the CreatedOn property.
                    val.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    val.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    val.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                alist.Add(val)
            End While

            Return alist
        End Function
#End Region

#Region " List/DataTable Converter Methods "

        ''' <summary>
        ''' Copies each DataRow into a new object by reflection. Every public property must have a
        ''' same-named column in dt, or the row indexer throws. Returns Nothing, not an empty list,
        ''' when dt has no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_PassBookFormats)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim alist As New List(Of b_PassBookFormats)
            ' This first instance only supplies the property list; each row gets its own new
            ' instance below.
            Dim info As b_PassBookFormats = New b_PassBookFormats()
            Dim acollection() As System.Reflection.PropertyInfo = info.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim r As DataRow = dt.Rows(i)
                info = New b_PassBookFormats()
                For Each aproperty As System.Reflection.PropertyInfo In acollection
                    ' DBNull becomes Nothing. Other cells are assigned as they are, so each
                    ' column's .NET type must be assignable to its property, e.g. an Int32 column
                    ' into a Nullable(Of Int32) property.
                    If r(aproperty.Name) Is DBNull.Value Then
                        aproperty.SetValue(info, Nothing, Nothing)
                    Else
                        aproperty.SetValue(info, r(aproperty.Name), Nothing)
                    End If
                Next
                alist.Add(info)
            Next
            info = Nothing
            acollection = Nothing

            Return alist
        End Function

        ''' <summary>
        ''' Reverses ToListOfObjects: one column per public property of the first item and one row
        ''' per item. Returns Nothing for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_passbookformatsList As List(Of b_PassBookFormats)) As DataTable
            If b_passbookformatsList.Count = 0 Then Return Nothing
            Dim b_passbookformatsInfo As b_PassBookFormats = b_passbookformatsList(0)
            Dim collection() As System.Reflection.PropertyInfo = b_passbookformatsInfo.GetType().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < collection.Length
                Dim apropertyinfo As System.Reflection.PropertyInfo = collection(i)
                ' DataTable columns do not accept Nullable(Of T), so for a generic type the inner
                ' type name is cut from its text form: "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32".
                If apropertyinfo.PropertyType.IsGenericType Then
                    ' Type.GetType is called with throwOnError False and ignoreCase True, so an
                    ' unresolved name yields Nothing instead of an exception.
                    dt.Columns.Add(New DataColumn(apropertyinfo.Name, Type.GetType(apropertyinfo.PropertyType.ToString().Substring(apropertyinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(apropertyinfo.Name, apropertyinfo.PropertyType))
                End If
                i = i + 1
            End While
            Dim row As DataRow

            For i = 0 To b_passbookformatsList.Count - 1
                b_passbookformatsInfo = CType(b_passbookformatsList(i), b_PassBookFormats)
                row = dt.NewRow()
                For Each apropertyinfo As System.Reflection.PropertyInfo In collection
                    ' Properties without a value become DBNull in the row.
                    If apropertyinfo.GetValue(b_passbookformatsInfo, Nothing) Is Nothing Then
                        row(apropertyinfo.Name) = DBNull.Value
                    Else
                        row(apropertyinfo.Name) = apropertyinfo.GetValue(b_passbookformatsInfo, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
            Next
            row = Nothing
            collection = Nothing
            Return dt
        End Function

#End Region

    End Class

    #End Region

End Namespace
