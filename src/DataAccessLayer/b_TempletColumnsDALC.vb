Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data access for the b_TempletColumns table through Enterprise Library's Database object.
''' Each operation has several convenience overloads that fill in the missing arguments and funnel
''' into one full overload. That overload takes the entity, an optional transaction, an optional
''' connection-string name and, where relevant, a raw SQL criteria fragment. An empty or missing
''' connection-string name always falls back to ConfigManager.ConnectionStringName.
''' </summary>
Public Class b_TempletColumnsDalc

    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns)
        ' The literal Nothing passed to the ByRef id parameter becomes a VB temporary, so the
        ' generated identity is computed and then dropped; callers who need it use an overload
        ' with TempletColumnsId.
        Insert(b_templetcolumns, Nothing, String.Empty, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByVal connectionStringName As String)
        Insert(b_templetcolumns, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' The new identity is written back into TempletColumnsId, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByRef TempletColumnsId As Integer)
        Insert(b_templetcolumns, Nothing, String.Empty, TempletColumnsId)
    End Sub

    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByVal connectionStringName As String, ByRef TempletColumnsId As Integer)
        Insert(b_templetcolumns, Nothing, connectionStringName, TempletColumnsId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the row and its identity are only durable if that
    ''' transaction commits.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction, ByRef TempletColumnsId As Integer)
        Insert(b_templetcolumns, transaction, String.Empty, TempletColumnsId)
    End Sub

    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_templetcolumns, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction)
        Insert(b_templetcolumns, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Builds one batch that inserts all seven data columns and then selects scope_identity(), so
    ''' ExecuteScalar returns the new key in the same round trip; CInt converts that scalar into
    ''' TempletColumnsId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TempletColumnsId As Integer)
        Dim db As Database

        ' A Nothing or empty name selects the configured default database; any other name must
        ' match a configured connection string or CreateDatabase throws.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim o As Object
        Dim sqlQuery As New StringBuilder

        ' TempletColumnsId is not in the column list, so the table must generate it; the identity
        ' is then read back by the trailing select.
        sqlQuery.Append("insert into b_TempletColumns(")
        sqlQuery.Append("[ReportId], [TempletName], [NoOfColumns], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix; on SQL Server, "ReportId"
        ' becomes @ReportId. The same call is used when adding parameters below, so placeholder
        ' names and parameter names always agree.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("ReportId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TempletName"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("NoOfColumns"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Running scope_identity in the same batch returns the identity created by this insert's
        ' scope. Without it, ExecuteScalar would have nothing to read and the CInt below would
        ' fail.
        sqlQuery.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

        'Code to add parameters to DbCommand
        If b_templetcolumns.ReportId.HasValue Then
            ' Unlike Update, Insert sends every column. A nullable with no value becomes DBNull,
            ' so the column receives NULL rather than any column default.
            o = b_templetcolumns.ReportId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, o)

        ' Only Nothing maps to NULL; an empty string is stored as an empty string.
        If (Not b_templetcolumns.TempletName Is Nothing) Then
            o = b_templetcolumns.TempletName
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TempletName"), DbType.String, o)

        If b_templetcolumns.NoOfColumns.HasValue Then
            o = b_templetcolumns.NoOfColumns
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NoOfColumns"), DbType.Int32, o)

        If b_templetcolumns.CreatedBy.HasValue Then
            o = b_templetcolumns.CreatedBy
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

        ' A date equal to DateTime.MinValue counts as "no date" and is stored as NULL. For
        ' example, an entity with CreatedOn = New Date() inserts NULL.
        If b_templetcolumns.CreatedOn.HasValue AndAlso b_templetcolumns.CreatedOn.Value <> DateTime.MinValue Then
            o = b_templetcolumns.CreatedOn
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

        If b_templetcolumns.LastModifiedBy.HasValue Then
            o = b_templetcolumns.LastModifiedBy
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

        ' Same MinValue-to-NULL rule as CreatedOn.
        If b_templetcolumns.LastModifiedOn.HasValue AndAlso b_templetcolumns.LastModifiedOn.Value <> DateTime.MinValue Then
            o = b_templetcolumns.LastModifiedOn
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

        Try
            ' Without a transaction the Database object uses its own connection. With one, the
            ' command runs on the transaction's connection.
            If transaction Is Nothing Then
                TempletColumnsId = CInt(db.ExecuteScalar(dbCommand))
            Else
                TempletColumnsId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped when a transaction is supplied, because that connection belongs
            ' to the caller's transaction and must stay open for later commands and the commit.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Updates the row identified by TempletColumnsId, on the default connection, with no
    ''' transaction.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns) As Integer
        Return Update(b_templetcolumns, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction) As Integer
        Return Update(b_templetcolumns, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_templetcolumns, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns, ByVal criteria As String) As Integer
        Return Update(b_templetcolumns, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_templetcolumns, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_templetcolumns, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of affected rows. Only properties that carry a value appear in the SET
    ''' list, so Nothing means "leave unchanged". To write NULL, set an integer to Integer.MinValue
    ''' or a date to DateTime.MinValue.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetcolumns As b_TempletColumns, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder

        ' Each block adds ", " only when the builder already holds text, so the first assignment
        ' has no leading comma. For example, with only TempletName and NoOfColumns set, the
        ' builder holds "TempletName = @TempletName, NoOfColumns = @NoOfColumns".
        If (b_templetcolumns.ReportId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
        End If

        If (Not b_templetcolumns.TempletName Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("TempletName = {0}", db.BuildParameterName("TempletName"))
        End If

        If (b_templetcolumns.NoOfColumns.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("NoOfColumns = {0}", db.BuildParameterName("NoOfColumns"))
        End If

        If (b_templetcolumns.CreatedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, a MinValue date still produces a SET entry here; the parameter step below
        ' turns it into NULL.
        If (b_templetcolumns.CreatedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If (b_templetcolumns.LastModifiedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If (b_templetcolumns.LastModifiedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' If no property has a value there is nothing to set, so the method returns 0 without
        ' creating a command or touching the database.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is matched by the entity's TempletColumnsId parameter.
        ' Otherwise the criteria text is appended verbatim after "where" and may match any number
        ' of rows.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlQuery.AppendFormat("  where  TempletColumnsId = {0}", db.BuildParameterName("TempletColumnsId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last because the SET list is built first and checked for
        ' emptiness. The finished example reads "update b_TempletColumns set TempletName =
        ' @TempletName, NoOfColumns = @NoOfColumns  where  TempletColumnsId = @TempletColumnsId".
        sqlQuery.Insert(0, "update b_TempletColumns set ")

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

        'Code to add parameters to DbCommand
        If b_templetcolumns.ReportId.HasValue Then
            ' Integer.MinValue is the sentinel for "set this column to NULL"; every other value is
            ' written as given.
            If (b_templetcolumns.ReportId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, b_templetcolumns.ReportId)
            End If
        End If


        ' Parameters are added under the same conditions used for the SET list, so each
        ' placeholder gets exactly one parameter.
        If (Not b_templetcolumns.TempletName Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TempletName"), DbType.String, b_templetcolumns.TempletName)
        End If


        ' For a Nullable(Of Integer), "Is Nothing" is the same test as Not HasValue, so this
        ' matches the NoOfColumns condition above.
        If (Not b_templetcolumns.NoOfColumns Is Nothing) Then

            If (b_templetcolumns.NoOfColumns.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NoOfColumns"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("NoOfColumns"), DbType.Int32, b_templetcolumns.NoOfColumns)
            End If

        End If


        If (Not b_templetcolumns.CreatedBy Is Nothing) Then

            If (b_templetcolumns.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_templetcolumns.CreatedBy)
            End If

        End If


        ' DateTime.MinValue is the date sentinel for NULL, mirroring the integer rule.
        If (Not b_templetcolumns.CreatedOn Is Nothing) Then

            If (b_templetcolumns.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetcolumns.CreatedOn)
            End If

        End If


        If (Not b_templetcolumns.LastModifiedBy Is Nothing) Then

            If (b_templetcolumns.LastModifiedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetcolumns.LastModifiedBy)
            End If

        End If


        If (Not b_templetcolumns.LastModifiedOn Is Nothing) Then

            If (b_templetcolumns.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetcolumns.LastModifiedOn)
            End If

        End If

        ' The key parameter is added only in the branch whose WHERE clause uses it; custom
        ' criteria carry their own values inline.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, b_templetcolumns.TempletColumnsId)
        End If

        ' Same connection rule as Insert: close a still-open connection only when this method owns
        ' it, that is, when no transaction was passed.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deletes the single row whose key equals the entity's TempletColumnsId.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetcolumns As b_TempletColumns) As Integer
        Return Delete(b_templetcolumns, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_templetcolumns, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_templetcolumns As b_TempletColumns, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_templetcolumns, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads pass Nothing for the entity, so deletion is driven entirely by the criteria
    ''' text.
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
    ''' The entity is read only when criteria is empty; then its TempletColumnsId selects the row.
    ''' With criteria, every row matching the fragment is deleted. The return value is the
    ''' affected-row count.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetcolumns As b_TempletColumns, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from b_TempletColumns")

        If (String.IsNullOrEmpty(criteria)) Then
            ' The placeholder here and the parameter added below use the same BuildParameterName
            ' result, so they match.
            sqlQuery.AppendFormat(" where TempletColumnsId =  {0}", db.BuildParameterName("TempletColumnsId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

        ' This test mirrors the one that chose the WHERE form, so the parameter exists exactly
        ' when the placeholder does.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, b_templetcolumns.TempletColumnsId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Selects every column, optionally filtered by criteria, which is appended after "where" as
    ''' raw SQL text. It returns a list that is empty rather than Nothing when no row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_TempletColumns)
        Dim sqlQuery As String = "select * from b_TempletColumns"

        If (Not String.IsNullOrEmpty(criteria)) Then
            ' For example, criteria "ReportId = 3" gives "select * from b_TempletColumns where
            ' ReportId = 3".
            sqlQuery += " where " + criteria
        End If

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The cast exposes DbDataReader members such as IsClosed, which the Finally block
            ' needs.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

            ' BuildList reads the whole reader before returning, so the reader can be closed in
            ' Finally without losing data.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed whether mapping succeeds or throws. The null check covers
            ' ExecuteReader itself failing.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of b_TempletColumns)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_TempletColumns)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has this key. Otherwise it returns the first match, which is the
    ''' only one if TempletColumnsId is unique.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal templetcolumnsid As Integer, ByVal connectionStringName As String) As b_TempletColumns
        ' The integer is formatted straight into the criteria. For example, 42 gives "select *
        ' from b_TempletColumns where TempletColumnsId = 42".
        Dim b_templetcolumnsList As List(Of b_TempletColumns) = Retrieve(String.Format("TempletColumnsId = {0}", templetcolumnsid), connectionStringName)

        If (b_templetcolumnsList.Count = 0) Then
            Return Nothing
        Else
            Return b_templetcolumnsList.Item(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal templetcolumnsid As Integer) As b_TempletColumns
        Return RetrieveByKey(templetcolumnsid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity. A column holding DBNull leaves its property at the
    ''' default of a new b_TempletColumns, so nullable properties stay without a value. The reader
    ''' must expose all eight named columns, or Item throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_TempletColumns)
        Dim b_templetcolumnsList As New List(Of b_TempletColumns)
        Dim b_templetcolumns As b_TempletColumns

        ' Read advances one row at a time; the loop ends when it returns False, and the rows are
        ' added in reader order.
        While dataReader.Read()
            b_templetcolumns = New b_TempletColumns
            ' CType requires each non-null value to be convertible to the property's type. For
            ' example, an int column maps to Integer and a datetime column to DateTime.
            If Not IsDBNull(dataReader.Item("TempletColumnsId")) Then b_templetcolumns.TempletColumnsId = CType(dataReader.Item("TempletColumnsId"), Integer)
            If Not IsDBNull(dataReader.Item("ReportId")) Then b_templetcolumns.ReportId = CType(dataReader.Item("ReportId"), Integer)
            If Not IsDBNull(dataReader.Item("TempletName")) Then b_templetcolumns.TempletName = CType(dataReader.Item("TempletName"), String)
            If Not IsDBNull(dataReader.Item("NoOfColumns")) Then b_templetcolumns.NoOfColumns = CType(dataReader.Item("NoOfColumns"), Integer)
            If Not IsDBNull(dataReader.Item("CreatedBy")) Then b_templetcolumns.CreatedBy = CType(dataReader.Item("CreatedBy"), Integer)
            If Not IsDBNull(dataReader.Item("CreatedOn")) Then b_templetcolumns.CreatedOn = CType(dataReader.Item("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then b_templetcolumns.LastModifiedBy = CType(dataReader.Item("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then b_templetcolumns.LastModifiedOn = CType(dataReader.Item("LastModifiedOn"), DateTime)

            b_templetcolumnsList.Add(b_templetcolumns)
        End While
        Return b_templetcolumnsList
    End Function

    ''' <summary>
    ''' Copies a DataTable into entities by reflection. Every public property of b_TempletColumns
    ''' must have a column of the same name, or the DataRow lookup throws. A table with zero rows
    ''' returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_TempletColumns)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        Else
            Dim b_templetcolumnsList As List(Of b_TempletColumns) = New List(Of b_TempletColumns)
            ' This first instance is used only to obtain the property list. Each row gets its own
            ' fresh entity below.
            Dim b_templetcolumns As b_TempletColumns = New b_TempletColumns
            Dim dr As DataRow
            ' The property array is read once and reused for every row.
            Dim propArr As PropertyInfo() = b_templetcolumns.GetType().GetProperties()
            Dim i As Integer
            Dim pi As PropertyInfo
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                b_templetcolumns = New b_TempletColumns
                For Each pi In propArr
                    ' DBNull becomes Nothing, which leaves a nullable property without a value.
                    ' Other values are passed to SetValue as stored, so the column types must be
                    ' assignable to the property types.
                    If (dr(pi.Name) Is DBNull.Value) Then
                        pi.SetValue(b_templetcolumns, Nothing, Nothing)
                    Else
                        pi.SetValue(b_templetcolumns, dr(pi.Name), Nothing)
                    End If
                Next
                b_templetcolumnsList.Add(b_templetcolumns)
            Next
            b_templetcolumns = Nothing
            propArr = Nothing
            Return b_templetcolumnsList
        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns are the public properties of the first list item, then adds
    ''' one row per entity. An empty list returns Nothing, and a Nothing list throws on Count.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_templetcolumnsList As List(Of b_TempletColumns)) As DataTable
        If (b_templetcolumnsList.Count = 0) Then
            Return Nothing
        Else
            Dim propArr As PropertyInfo() = b_templetcolumnsList.Item(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable
            Dim ind As Integer = 0
            While (ind < propArr.Length)
                Dim pi As PropertyInfo = propArr(ind)
                ' A DataColumn cannot have a Nullable type, so generic property types are
                ' unwrapped to their type argument.
                If pi.PropertyType.IsGenericType Then
                    ' For Nullable(Of Integer), ToString gives "System.Nullable`1[System.Int32]".
                    ' Taking the text from "[" and removing both brackets leaves "System.Int32".
                    ' Type.GetType is called with throwOnError False and ignoreCase True.
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                ind = ind + 1
            End While
            Dim dr As DataRow
            ind = 0
            While (ind < b_templetcolumnsList.Count)
                Dim b_templetcolumns As b_TempletColumns = b_templetcolumnsList(ind)
                dr = dt.NewRow

                Dim pi As PropertyInfo
                For Each pi In propArr
                    ' A property that returns Nothing is stored as DBNull, so a nullable without a
                    ' value becomes a null cell.
                    If (pi.GetValue(b_templetcolumns, Nothing) Is Nothing) Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(b_templetcolumns, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                ind = ind + 1
            End While
            dr = Nothing
            propArr = Nothing
            Return dt
        End If
    End Function

End Class
End Namespace
