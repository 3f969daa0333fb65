Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
''' <summary>
''' Static data-access methods for the rp_Reports table. Every public overload funnels into one full
''' overload per operation, which resolves the Database, builds SQL text with named parameters, and
''' runs it either on its own or inside the caller's DbTransaction. Rows come back as rp_Reports
''' objects through BuildList. ToListOfObjects and ToDataTable convert between lists and DataTables
''' by matching property names to column names.
''' </summary>
Public Class rp_ReportsDalc

#Region "Insert Method"
    
    ''' <summary>
    ''' Overloads without a ReportId argument pass a local placeholder, so the generated identity is
    ''' discarded. Overloads without a connection name pass String.Empty, which the full overload
    ''' replaces with the configured default.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_reports As rp_Reports)
        Dim ReportId As Integer = 0
        Insert(rp_reports, Nothing, String.Empty, ReportId)
    End Sub

    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByVal connectionStringName As String)
        Dim ReportId As Integer = 0
        Insert(rp_reports, Nothing, connectionStringName, ReportId)
    End Sub

    ''' <summary>
    ''' The new identity value comes back through the ByRef ReportId.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByRef ReportId As Integer)
        Insert(rp_reports, Nothing, String.Empty, ReportId)
    End Sub

    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByVal connectionStringName As String, ByRef ReportId As Integer)
        Insert(rp_reports, Nothing, connectionStringName, ReportId)
    End Sub

    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction, ByRef ReportId As Integer)
        Insert(rp_reports, transaction, String.Empty, ReportId)
    End Sub

    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim ReportId As Integer = 0
        Insert(rp_reports, transaction, connectionStringName, ReportId)
    End Sub

    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction)
        Dim ReportId As Integer = 0
        Insert(rp_reports, transaction, String.Empty, ReportId)
    End Sub

    ''' <summary>
    ''' Full insert. ReportId is never in the column list because the table generates it, and the
    ''' trailing select hands the generated value back through ExecuteScalar. With a transaction the
    ''' insert joins it; without one, the library opens and manages a connection for this single
    ''' call.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReportId As Integer)
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update and
        ' Delete resolve the Database the same way.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCmd As DbCommand
        Dim objValue As Object

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("insert into rp_Reports(")

        ' The column order here must match the order of the value placeholders appended below. On
        ' SQL Server the text reads "insert into rp_Reports([ReportName], ...) values(
        ' @ReportName, @CreatedBy, ...) select scope_identity()".
        sql.Append("[ReportName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("ReportName"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        ' Sent in the same batch as the insert, so scope_identity returns the identity produced by
        ' this statement's scope.
        sql.Append(" select scope_identity()")

        sqlCmd = db.GetSqlStringCommand(sql.ToString)

        ' Each property without a value is sent as DBNull, so the column receives SQL NULL.
        If rp_reports.ReportName IsNot Nothing Then
            objValue = rp_reports.ReportName
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("ReportName"), DbType.String, objValue)

        If rp_reports.CreatedBy.HasValue Then
            objValue = rp_reports.CreatedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

        ' DateTime.MinValue counts as no value and is stored as NULL. The Int32 fields have no
        ' such check, so Integer.MinValue is inserted as it is.
        If rp_reports.CreatedOn.HasValue AndAlso rp_reports.CreatedOn.Value <> DateTime.MinValue Then
            objValue = rp_reports.CreatedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

        If rp_reports.LastModifiedBy.HasValue Then
            objValue = rp_reports.LastModifiedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

        If rp_reports.LastModifiedOn.HasValue AndAlso rp_reports.LastModifiedOn.Value <> DateTime.MinValue Then
            objValue = rp_reports.LastModifiedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

        Try

            If transaction Is Nothing Then
                ' scope_identity yields a decimal, which CType narrows to Int32 for ReportId.
                ReportId = CType(db.ExecuteScalar(sqlCmd), System.Int32)
            Else
                ReportId = CType(db.ExecuteScalar(sqlCmd, transaction), System.Int32)
            End If
        Catch ex As System.Exception

            Throw ex
        Finally

            ' The connection is closed only when there is no transaction, because a transaction's
            ' connection belongs to the caller and must stay open for its later commands and its
            ' commit. The null check skips a command that was never given a connection.
            If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then

                sqlCmd.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"
    
    ''' <summary>
    ''' The Update overloads pass criteria Nothing to match on rp_reports.ReportId. The result is
    ''' the affected-row count from ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(ByVal rp_reports As rp_Reports) As Integer
        Return Update(rp_reports, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction) As Integer
        Return Update(rp_reports, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(rp_reports, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal rp_reports As rp_Reports, ByVal criteria As String) As Integer
        Return Update(rp_reports, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal rp_reports As rp_Reports, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(rp_reports, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal rp_reports As rp_Reports, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(rp_reports, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal rp_reports As rp_Reports, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCmd As DbCommand
        Dim sql As StringBuilder = New StringBuilder
        If rp_reports.ReportName IsNot Nothing Then

            ' A separator is added only when an earlier entry exists, so the list never starts
            ' with a comma whichever fields are set.
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ReportName = {0}", db.BuildParameterName("ReportName"))
        End If

        If rp_reports.CreatedBy.HasValue Then

            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If rp_reports.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If rp_reports.LastModifiedBy.HasValue Then

            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If rp_reports.LastModifiedOn.HasValue Then

            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With nothing to set, the method returns 0 without contacting the database, the same
        ' count as an update that matched no row.
        If sql.Length = 0 Then
            Return 0
        End If

        ' A supplied criteria string replaces the key match and is inserted as raw SQL text. The
        ' same SET values then apply to every row it matches, and ReportId is not used.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  ReportId = {0}", db.BuildParameterName("ReportId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        ' The update verb is prepended last because the emptiness check above needs the builder to
        ' hold only the SET list.
        sql.Insert(0, "update rp_Reports set ")

        sqlCmd = db.GetSqlStringCommand(sql.ToString)

        ' Each placeholder in the text needs a parameter of the same name, so the conditions here
        ' must mirror the ones that built the SET list.
        If rp_reports.ReportName IsNot Nothing Then

            db.AddInParameter(sqlCmd, db.BuildParameterName("ReportName"), DbType.String, rp_reports.ReportName)
        End If

        If rp_reports.CreatedBy.HasValue Then
            ' Integer.MinValue is the marker for clearing the column to NULL, because Nothing
            ' already means "not updated".
            If rp_reports.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_reports.CreatedBy)
            End If
          
        End If

        If rp_reports.CreatedOn.HasValue Then
            ' For dates, DateTime.MinValue plays the same clearing role.
            If rp_reports.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_reports.CreatedOn)
            End If
          
        End If

        If rp_reports.LastModifiedBy.HasValue Then
            If rp_reports.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_reports.LastModifiedBy)
            End If
          
        End If

        If rp_reports.LastModifiedOn.HasValue Then
            If rp_reports.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_reports.LastModifiedOn)
            End If
          
        End If


        ' The key parameter is added only when the WHERE clause refers to it.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(sqlCmd, db.BuildParameterName("ReportId"), DbType.Int32, rp_reports.ReportId)
        End If
        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCmd)
            Else
                Return db.ExecuteNonQuery(sqlCmd, transaction)
            End If
        Catch ex As System.Exception

            Throw ex
        Finally

            ' Same connection rule as in Insert: a caller's transaction keeps its connection open.
            If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                sqlCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' The Delete overloads either take an object and match its ReportId, or take a criteria string
    ''' and pass rp_reports as Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_reports As rp_Reports) As Integer
        Return Delete(rp_reports, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction) As Integer
        Return Delete(rp_reports, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal rp_reports As rp_Reports, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(rp_reports, Nothing, transaction, connectionStringName)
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
    ''' Precondition: with empty criteria, rp_reports must not be Nothing, because its ReportId
    ''' supplies the key parameter; with criteria, rp_reports is never read. Example: criteria
    ''' "CreatedBy = 3" gives "delete from rp_Reports where CreatedBy = 3". The result is the number
    ''' of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_reports As rp_Reports, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCmd As DbCommand
        Dim sql As StringBuilder = New StringBuilder
        sql.AppendFormat("delete from rp_Reports")
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where ReportId =  {0}", db.BuildParameterName("ReportId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sqlCmd = db.GetSqlStringCommand(sql.ToString)

        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(sqlCmd, db.BuildParameterName("ReportId"), DbType.Int32, rp_reports.ReportId)
        End If

        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCmd)
            Else
                Return db.ExecuteNonQuery(sqlCmd, transaction)
            End If
        Catch ex As System.Exception

            Throw ex
        Finally

            If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                sqlCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Methods"
    
    ''' <summary>
    ''' With no criteria, every row of the table is returned.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of rp_Reports)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_Reports)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' The criteria is a raw SQL predicate appended after " where ". For example, "ReportName =
    ''' 'A'" yields "select * from rp_Reports where ReportName = 'A'". The reader is closed in
    ''' Finally only after BuildList has copied every row, so the returned list does not depend on
    ''' the open reader.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_Reports)
        Dim sql As String = "select * from rp_Reports"
        If Not String.IsNullOrEmpty(criteria) Then sql += " where " + criteria
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' Cast to DbDataReader, the type BuildList takes.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As System.Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function RetrieveByKey(ByVal reportid As Integer) As rp_Reports
        Return RetrieveByKey(reportid, String.Empty)
    End Function


    ''' <summary>
    ''' The integer key is formatted into the criteria, so 42 becomes "ReportId = 42". The key is
    ''' the primary key, so at most one row is expected; the method returns Nothing when the list is
    ''' empty.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal reportid As Integer, ByVal connectionStringName As String) As rp_Reports
        Dim li As List(Of rp_Reports) = Retrieve(String.Format("ReportId = {0}", reportid), connectionStringName)
        If li.Count = 0 Then Return Nothing
        Return li(0)
    End Function

    ''' <summary>
    ''' Reads forward until Read returns False, creating one object per row. Columns are looked up
    ''' by name, so the column order of select * does not matter, but each of the six names must be
    ''' present or the lookup throws. A NULL column leaves its property as Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of rp_Reports)
        Dim li As List(Of rp_Reports) = New List(Of rp_Reports)
        Dim rp_reports As rp_Reports
        While dataReader.Read
            rp_reports = New rp_Reports()

            If Not IsDBNull(dataReader("ReportId")) Then rp_reports.ReportId = CType(dataReader("ReportId"), System.Int32)
            If Not IsDBNull(dataReader("ReportName")) Then rp_reports.ReportName = CType(dataReader("ReportName"), System.String)
            If Not IsDBNull(dataReader("CreatedBy")) Then rp_reports.CreatedBy = CType(dataReader("CreatedBy"), System.Int32)
            If Not IsDBNull(dataReader("CreatedOn")) Then rp_reports.CreatedOn = CType(dataReader("CreatedOn"), System.DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then rp_reports.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Int32)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then rp_reports.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.DateTime)
      
            li.Add(rp_reports)
        End While
        Return li
    End Function

    ''' <summary>
    ''' Maps rows by reflection: every public property of rp_Reports must exist as a column of the
    ''' same name. DBNull becomes Nothing, and other values are assigned as they are, so their
    ''' runtime type must fit the property, for example an Int32 column into Nullable(Of Integer).
    ''' An empty table yields Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_Reports)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim list As List(Of rp_Reports) = New List(Of rp_Reports)
        ' This first instance only supplies the property list; a fresh object is created for each
        ' row.
        Dim rp_reports As rp_Reports = New rp_Reports
        Dim props As System.Reflection.PropertyInfo() = rp_reports.GetType().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            rp_reports = New rp_Reports
            For Each prop As System.Reflection.PropertyInfo In props
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(rp_reports, Nothing, Nothing)
                Else
                    prop.SetValue(rp_reports, dr(prop.Name), Nothing)
                End If
            Next
            list.Add(rp_reports)
        Next
        rp_reports = Nothing
        props = Nothing
        Return list
    End Function

    ''' <summary>
    ''' Reverse of ToListOfObjects: one column per public property of the first item's runtime type,
    ''' one row per item, and Nothing stored as DBNull. An empty list yields Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal rp_reportsList As List(Of rp_Reports)) As DataTable
        If rp_reportsList.Count = 0 Then Return Nothing
        Dim dr As DataRow
        Dim props As System.Reflection.PropertyInfo() = rp_reportsList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable
        For i As Integer = 0 To props.Length - 1
            Dim prop As System.Reflection.PropertyInfo = props(i)
            ' A DataColumn cannot take a Nullable(Of T) type, so the underlying type is recovered
            ' from the type's name. "System.Nullable`1[System.Int32]" is cut from "[" onward and
            ' its brackets are removed, leaving "System.Int32", which is then resolved
            ' case-insensitively without throwing.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        For i As Integer = 0 To rp_reportsList.Count - 1
            Dim rp_reports As rp_Reports = rp_reportsList(i)
            dr = dt.NewRow
            For j As Integer = 0 To props.Length - 1
                Dim prop As System.Reflection.PropertyInfo = props(j)
                If prop.GetValue(rp_reports, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(rp_reports, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        props = Nothing
        Return dt
    End Function
#End Region

End Class
End Namespace
