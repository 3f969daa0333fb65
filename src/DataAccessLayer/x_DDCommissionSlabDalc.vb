Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


Namespace DataAccessLayer


''' <summary>
''' Maps x_DDCommissionSlab objects to and from rows of the x_DDCommissionSlab table through the
''' Enterprise Library Database class, with no state kept between calls. Each group of public
''' overloads fills in defaults (no transaction, an empty connection string name, no criteria) and
''' forwards to one full worker per operation. Each worker picks the named connection string, or
''' ConfigManager.ConnectionStringName when the name is blank, then builds parameterized SQL text.
''' It runs the command either on its own connection or inside the caller's transaction, and closes
''' the connection only in the first case. Reads turn rows into objects through BuildList, while
''' ToListOfObjects and ToDataTable use reflection to convert between lists and DataTables.
''' </summary>
Public Class x_DDCommissionSlabDalc

#Region "Insert Methods"

    ''' <summary>
    ''' The generated key is written to a local and then dropped; callers that need the new id use
    ''' an overload that takes DDCommissionSlabId ByRef.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab)
        Dim DDCommissionSlabId As Integer = 0
        Insert(x_ddcommissionslab, Nothing, String.Empty, DDCommissionSlabId)
    End Sub

    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal connectionStringName As String)
        Dim DDCommissionSlabId As Integer = 0
        Insert(x_ddcommissionslab, Nothing, connectionStringName, DDCommissionSlabId)
    End Sub

    ''' <summary>
    ''' The caller's variable is passed on by reference, so it receives the identity value that the
    ''' worker reads back.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByRef DDCommissionSlabId As Integer)
        Insert(x_ddcommissionslab, Nothing, String.Empty, DDCommissionSlabId)
    End Sub

    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal connectionStringName As String, ByRef DDCommissionSlabId As Integer)
        Insert(x_ddcommissionslab, Nothing, connectionStringName, DDCommissionSlabId)
    End Sub

    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction, ByRef DDCommissionSlabId As Integer)
        Insert(x_ddcommissionslab, transaction, String.Empty, DDCommissionSlabId)
    End Sub

    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim DDCommissionSlabId As Integer = 0
        Insert(x_ddcommissionslab, transaction, connectionStringName, DDCommissionSlabId)
    End Sub

    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction)
        Dim DDCommissionSlabId As Integer = 0
        Insert(x_ddcommissionslab, transaction, String.Empty, DDCommissionSlabId)
    End Sub

    ''' <summary>
    ''' Worker for every Insert overload. It writes all nine data columns, sending DBNull for any
    ''' property without a value. The key column is not in the column list; the database assigns it,
    ''' and it comes back through scope_identity() into DDCommissionSlabId. Unlike Update, numeric
    ''' fields holding MinValue are inserted as they are; only the two date fields map MinValue to
    ''' NULL.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DDCommissionSlabId As Integer)

        Dim db As Database

        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured
        ' default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim strSql As StringBuilder = New StringBuilder()

        strSql.Append("insert into x_DDCommissionSlab(")

        ' The column order here must match the placeholder order appended below. The values are
        ' matched by position, not by name.
        strSql.Append("[AccountHeadId], [FromAmount], [ToAmount], [Factor], [Commission], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        strSql.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, for example "@AccountHeadId" on
        ' SQL Server. The same call is used again when the parameter is added, so the two names
        ' always agree.
        strSql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("FromAmount"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("ToAmount"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("Factor"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("Commission"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        strSql.Append(")")

        ' The select runs in the same batch as the insert, so scope_identity() returns the
        ' identity produced by this insert. ExecuteScalar returns that value as a decimal, and
        ' CInt converts it.
        strSql.Append(" select scope_identity()")

        command = db.GetSqlStringCommand(strSql.ToString())

        ' One variable is reused for every parameter. Each If/Else assigns it before the parameter
        ' is added, so no value carries over from the previous column.
        Dim value As Object = Nothing

        ' A nullable that has a value boxes to its underlying Integer, so the provider receives a
        ' plain value and never a Nullable wrapper.
        If x_ddcommissionslab.AccountHeadId.HasValue Then
            value = x_ddcommissionslab.AccountHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)

        If x_ddcommissionslab.FromAmount.HasValue Then
            value = x_ddcommissionslab.FromAmount
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("FromAmount"), DbType.Decimal, value)

        If x_ddcommissionslab.ToAmount.HasValue Then
            value = x_ddcommissionslab.ToAmount
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ToAmount"), DbType.Decimal, value)

        If x_ddcommissionslab.Factor.HasValue Then
            value = x_ddcommissionslab.Factor
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Factor"), DbType.Decimal, value)

        If x_ddcommissionslab.Commission.HasValue Then
            value = x_ddcommissionslab.Commission
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Commission"), DbType.Decimal, value)

        If x_ddcommissionslab.CreatedBy.HasValue Then
            value = x_ddcommissionslab.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        ' A date equal to DateTime.MinValue is also stored as NULL. For example, an unset default
        ' CreatedOn of 1/1/0001 is inserted as NULL instead of being sent as a date.
        If x_ddcommissionslab.CreatedOn.HasValue AndAlso x_ddcommissionslab.CreatedOn.Value <> DateTime.MinValue Then
            value = x_ddcommissionslab.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If x_ddcommissionslab.LastModifiedBy.HasValue Then
            value = x_ddcommissionslab.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        If x_ddcommissionslab.LastModifiedOn.HasValue AndAlso x_ddcommissionslab.LastModifiedOn.Value <> DateTime.MinValue Then
            value = x_ddcommissionslab.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        ' Without a transaction, Database opens a connection for this one call. With a
        ' transaction, the command runs on that transaction's connection.
        Try
            If (transaction Is Nothing) Then
                DDCommissionSlabId = CInt(db.ExecuteScalar(command))
            Else
                DDCommissionSlabId = CInt(db.ExecuteScalar(command, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. A caller's transaction
            ' owns its connection, and closing it here would end the transaction before its commit
            ' or rollback.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = System.Data.ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Without criteria, the worker matches the row by the object's DDCommissionSlabId.
    ''' </summary>
    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab) As Integer
        Return Update(x_ddcommissionslab, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction) As Integer
        Return Update(x_ddcommissionslab, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_ddcommissionslab, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads replace the key match with caller-supplied WHERE text.
    ''' </summary>
    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal criteria As String) As Integer
        Return Update(x_ddcommissionslab, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_ddcommissionslab, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_ddcommissionslab, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim strSql As StringBuilder = New StringBuilder()


        If x_ddcommissionslab.AccountHeadId.HasValue Then
            ' A comma is added only when an earlier assignment is already in the buffer, so the
            ' list never starts with a separator.
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If x_ddcommissionslab.FromAmount.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("FromAmount = {0}", db.BuildParameterName("FromAmount"))
        End If
        If x_ddcommissionslab.ToAmount.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("ToAmount = {0}", db.BuildParameterName("ToAmount"))
        End If
        If x_ddcommissionslab.Factor.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("Factor = {0}", db.BuildParameterName("Factor"))
        End If
        If x_ddcommissionslab.Commission.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("Commission = {0}", db.BuildParameterName("Commission"))
        End If
        If x_ddcommissionslab.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_ddcommissionslab.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_ddcommissionslab.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_ddcommissionslab.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When no field has a value there is nothing to set, so the method returns 0 without
        ' touching the database. A return of 0 can therefore mean either that no fields were set
        ' or that no rows matched.
        If strSql.Length = 0 Then
            Return 0
        End If

        ' A non-empty criteria string is appended verbatim as SQL after "where", and the key
        ' parameter is then neither referenced nor added.
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat("  where  DDCommissionSlabId = {0}", db.BuildParameterName("DDCommissionSlabId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted last so that the emptiness check above looks
        ' only at the SET list.
        strSql.Insert(0, "update x_DDCommissionSlab set ")

        command = db.GetSqlStringCommand(strSql.ToString())

        ' Parameters are added under the same HasValue tests that produced the SET terms, so each
        ' placeholder gets exactly one parameter. A MinValue sentinel becomes DBNull here.
        If x_ddcommissionslab.AccountHeadId.HasValue Then
            If x_ddcommissionslab.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_ddcommissionslab.AccountHeadId)
            End If
        End If
        If x_ddcommissionslab.FromAmount.HasValue Then
            If x_ddcommissionslab.FromAmount.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("FromAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("FromAmount"), DbType.Decimal, x_ddcommissionslab.FromAmount)
            End If
        End If
        If x_ddcommissionslab.ToAmount.HasValue Then
            If x_ddcommissionslab.ToAmount.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("ToAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("ToAmount"), DbType.Decimal, x_ddcommissionslab.ToAmount)
            End If
        End If
        If x_ddcommissionslab.Factor.HasValue Then
            If x_ddcommissionslab.Factor.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("Factor"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Factor"), DbType.Decimal, x_ddcommissionslab.Factor)
            End If
        End If
        If x_ddcommissionslab.Commission.HasValue Then
            If x_ddcommissionslab.Commission.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("Commission"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Commission"), DbType.Decimal, x_ddcommissionslab.Commission)
            End If
        End If
        If x_ddcommissionslab.CreatedBy.HasValue Then
            If x_ddcommissionslab.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ddcommissionslab.CreatedBy)
            End If
        End If
        If x_ddcommissionslab.CreatedOn.HasValue Then
            If x_ddcommissionslab.CreatedOn.Value = Date.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ddcommissionslab.CreatedOn)
            End If
        End If
        If x_ddcommissionslab.LastModifiedBy.HasValue Then
            If x_ddcommissionslab.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ddcommissionslab.LastModifiedBy)
            End If
        End If
        If x_ddcommissionslab.LastModifiedOn.HasValue Then
            If x_ddcommissionslab.LastModifiedOn.Value = Date.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ddcommissionslab.LastModifiedOn)
            End If
        End If

        ' The key parameter is added under the same condition that wrote its placeholder into the
        ' WHERE clause.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("DDCommissionSlabId"), DbType.Int32, x_ddcommissionslab.DDCommissionSlabId)
        End If

        Try
            If (transaction Is Nothing) Then
                ' This returns the row count reported by ExecuteNonQuery.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = System.Data.ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This deletes the row whose key equals the object's DDCommissionSlabId.
    ''' </summary>
    Public Shared Function Delete(ByVal x_ddcommissionslab As x_DDCommissionSlab) As Integer
        Return Delete(x_ddcommissionslab, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_ddcommissionslab, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_ddcommissionslab, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria overloads pass Nothing for the object, which the worker reads only when
    ''' criteria is empty.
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
    ''' Worker for every Delete overload, returning the number of rows deleted. With empty criteria
    ''' the object must not be Nothing, because its key is read to fill the parameter. With
    ''' criteria, the object is ignored and the text is appended verbatim after "where".
    ''' </summary>
    Public Shared Function Delete(ByVal x_ddcommissionslab As x_DDCommissionSlab, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim strSql As StringBuilder = New StringBuilder()

        ' The format string has no placeholders, so this simply appends the statement head.
        strSql.AppendFormat("delete from x_DDCommissionSlab")

        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat(" where DDCommissionSlabId =  {0}", db.BuildParameterName("DDCommissionSlabId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        command = db.GetSqlStringCommand(strSql.ToString())
        ' The parameter is added only when the key placeholder was written above, which keeps the
        ' SQL and its parameters in step.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("DDCommissionSlabId"), DbType.Int32, x_ddcommissionslab.DDCommissionSlabId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when it belongs to a caller's transaction.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = System.Data.ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Select/Retrieve methods"

    ''' <summary>
    ''' Builds "select * from x_DDCommissionSlab" and adds " where " plus the criteria text when
    ''' criteria is not empty. Empty criteria returns every row.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DDCommissionSlab)

        Dim sqlQuery As String = "select * from x_DDCommissionSlab"

        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlQuery += " where " + criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' The cast gives BuildList the DbDataReader type it takes.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            ' BuildList reads every row before the Finally block runs, so closing the reader
            ' afterwards loses nothing.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed here even when BuildList throws, so no open reader is left
            ' behind.
            If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_DDCommissionSlab)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DDCommissionSlab)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The key is formatted into criteria text; for example, 42 gives "DDCommissionSlabId = 42".
    ''' The result is the first matching object, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ddcommissionslabid As Integer, ByVal connectionStringName As String) As x_DDCommissionSlab
        Dim results As List(Of x_DDCommissionSlab) = Retrieve(String.Format("DDCommissionSlabId = {0}", ddcommissionslabid), connectionStringName)
        If results.Count = 0 Then
            Return Nothing
        End If
        Return results(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal ddcommissionslabid As Integer) As x_DDCommissionSlab
        Return RetrieveByKey(ddcommissionslabid, String.Empty)
    End Function

    ''' <summary>
    ''' Builds one new object per row, reading each column by name so that the column order of
    ''' select * does not matter. A DBNull column leaves its property as the new instance holds it.
    ''' A missing column or a column of a different type makes the read or the CType throw.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DDCommissionSlab)

        Dim results As List(Of x_DDCommissionSlab) = New List(Of x_DDCommissionSlab)

        ' Read returns False after the last row. An empty result therefore gives an empty list,
        ' never Nothing.
        While dataReader.Read()

            Dim slab As x_DDCommissionSlab = New x_DDCommissionSlab()
            If Not IsDBNull(dataReader("DDCommissionSlabId")) Then
                slab.DDCommissionSlabId = CType(dataReader("DDCommissionSlabId"), Integer)
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                slab.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
            End If
            If Not IsDBNull(dataReader("FromAmount")) Then
                slab.FromAmount = CType(dataReader("FromAmount"), Decimal)
            End If
            If Not IsDBNull(dataReader("ToAmount")) Then
                slab.ToAmount = CType(dataReader("ToAmount"), Decimal)
            End If
            If Not IsDBNull(dataReader("Factor")) Then
                slab.Factor = CType(dataReader("Factor"), Decimal)
            End If
            If Not IsDBNull(dataReader("Commission")) Then
                slab.Commission = CType(dataReader("Commission"), Decimal)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                slab.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                slab.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                slab.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                slab.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            results.Add(slab)

        End While

        Return results
    End Function

    ''' <summary>
    ''' Converts a DataTable to objects by reflection and returns Nothing, not an empty list, for a
    ''' table with no rows. Every public property of x_DDCommissionSlab must have a column of the
    ''' same name, or the lookup by that name throws. Values are assigned without conversion, so
    ''' each column's type must suit its property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DDCommissionSlab)


        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim results As List(Of x_DDCommissionSlab) = New List(Of x_DDCommissionSlab)
        ' This first instance only supplies the property list and is replaced for each row.
        Dim slab As x_DDCommissionSlab = New x_DDCommissionSlab()
        Dim properties() As PropertyInfo
        properties = slab.GetType().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            slab = New x_DDCommissionSlab()
            For Each Pinfo As PropertyInfo In properties
                If (Not (dr(Pinfo.Name) Is DBNull.Value)) Then
                    ' A boxed value such as an Integer can be assigned to a Nullable(Of Integer)
                    ' property by reflection, so non-null cells go in directly.
                    Pinfo.SetValue(slab, dr(Pinfo.Name), Nothing)
                Else
                    ' A DBNull cell becomes Nothing, which leaves a nullable property without a
                    ' value.
                    Pinfo.SetValue(slab, Nothing, Nothing)
                End If
            Next

            results.Add(slab)
        Next

        slab = Nothing
        properties = Nothing

        Return results

    End Function

    ''' <summary>
    ''' Converts a list to a DataTable with one column per public property of the first element's
    ''' runtime type. An empty list returns Nothing. Elements of a subclass that has extra
    ''' properties would still use only the first element's column set.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_ddcommissionslabList As List(Of x_DDCommissionSlab)) As DataTable


        If (x_ddcommissionslabList.Count = 0) Then
            Return Nothing
        End If

        Dim properties() As PropertyInfo
        properties = x_ddcommissionslabList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim dr As DataRow = Nothing
        Dim count As Integer = 0

        While count < properties.Length
            Dim pinfo As PropertyInfo = properties(count)
            ' DataColumn cannot hold a Nullable type, so the underlying type is taken from the
            ' type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and its
            ' brackets are removed, which leaves "System.Int32". Type.GetType then resolves that
            ' name without throwing and ignoring case.
            If pinfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pinfo.Name, System.Type.GetType(pinfo.PropertyType.ToString().Substring(pinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
            End If

            count = count + 1
        End While

        count = 0
        ' Each element becomes one row. A property whose value is Nothing is written as DBNull,
        ' because a DataRow cell cannot hold Nothing.
        While count < x_ddcommissionslabList.Count
            Dim slab As x_DDCommissionSlab = x_ddcommissionslabList(count)
            dr = dt.NewRow()
            For Each Pinfo As PropertyInfo In properties
                If Pinfo.GetValue(slab, Nothing) Is Nothing Then
                    dr(Pinfo.Name) = DBNull.Value
                Else
                    dr(Pinfo.Name) = Pinfo.GetValue(slab, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
            count = count + 1
        End While

        dr = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region

End Class


End Namespace
