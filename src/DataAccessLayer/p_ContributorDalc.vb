#Region "Namespace(s)"

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the p_Contributor table with shared methods only, so no instance state
''' is kept between calls. Each method takes an optional connection string name and, for writes, an
''' optional DbTransaction. Every family of overloads forwards to one full overload that does the
''' work. Reads map each row into a p_Contributor object, and two reflection helpers convert between
''' lists of those objects and a DataTable.
''' </summary>
Public Class p_ContributorDalc

#Region "Insert Method(s)"

    ''' <summary>
    ''' Each shorter Insert overload forwards to the full overload at the bottom of this group,
    ''' filling in defaults: no transaction, an empty connection name (meaning the configured
    ''' default), and an id of 0. Overloads that pass the literal 0 discard the new key; only those
    ''' taking ContributorId ByRef hand it back to the caller.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor)
        Insert(p_contributor, Nothing, String.Empty, 0)
    End Sub

    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByVal connectionStringName As String)
        Insert(p_contributor, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' ContributorId is passed on ByRef, so the identity value assigned by the full overload
    ''' reaches this caller's variable.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByRef ContributorId As Integer)
        Insert(p_contributor, Nothing, String.Empty, ContributorId)
    End Sub

    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByVal connectionStringName As String, ByRef ContributorId As Integer)
        Insert(p_contributor, Nothing, connectionStringName, ContributorId)
    End Sub

    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction, ByRef ContributorId As Integer)
        Insert(p_contributor, transaction, String.Empty, ContributorId)
    End Sub

    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(p_contributor, transaction, connectionStringName, 0)
    End Sub

    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction)
        Insert(p_contributor, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds a parameterised INSERT of all nine data columns, runs it as a scalar query and writes
    ''' the generated key into ContributorId. When a transaction is given, the command runs on it;
    ''' otherwise the database object manages its own connection. The p_Contributor argument must
    ''' not be Nothing, because each of its properties is read.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ContributorId As Integer)
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so callers
        ' only name a connection when they want a non-default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim insertCommand As DbCommand
        Dim val As Object

        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into p_Contributor(")
        ' The column list and the placeholder list below must stay in the same order, since the
        ' VALUES clause matches them by position.
        sqlCommand.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ConstantId]")
        sqlCommand.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. On SQL Server this is "@",
        ' giving "@Code", "@Name" and so on, and the same call is used again when the parameters
        ' are added, so the names match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ConstantId"))
        sqlCommand.Append(")")
        ' Appending "select scope_identity()" to the same batch makes ExecuteScalar return the
        ' identity generated by this insert in this scope, not one produced elsewhere.
        sqlCommand.Append(" select scope_identity()")

        insertCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' A Nothing string is sent as DBNull so the column is stored as NULL. An empty string is
        ' not Nothing and is stored as an empty string.
        If Not p_contributor.Code Is Nothing Then
            val = p_contributor.Code
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("Code"), DbType.String, val)

        If Not p_contributor.Name Is Nothing Then
            val = p_contributor.Name
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("Name"), DbType.String, val)

        If Not p_contributor.Remarks Is Nothing Then
            val = p_contributor.Remarks
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("Remarks"), DbType.String, val)

        ' The numeric and date properties are tested with Is Nothing, so an unset value becomes
        ' NULL. Unlike Update, Insert applies no Int32.MinValue or default-date rule, so those
        ' values are written as they are.
        If p_contributor.Status Is Nothing Then
            val = DBNull.Value
        Else
            val = p_contributor.Status
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("Status"), DbType.Int32, val)

        If p_contributor.CreatedBy Is Nothing Then
            val = DBNull.Value
        Else
            val = p_contributor.CreatedBy
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)

        If p_contributor.CreatedOn Is Nothing Then
            val = DBNull.Value
        Else
            val = p_contributor.CreatedOn
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)

        If p_contributor.LastModifiedBy Is Nothing Then
            val = DBNull.Value
        Else
            val = p_contributor.LastModifiedBy
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)

        If p_contributor.LastModifiedOn Is Nothing Then
            val = DBNull.Value
        Else
            val = p_contributor.LastModifiedOn
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

        If p_contributor.ConstantId Is Nothing Then
            val = DBNull.Value
        Else
            val = p_contributor.ConstantId
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("ConstantId"), DbType.Int32, val)
        ' The Catch only rethrows, so the Finally block is what matters here: it runs whether or
        ' not the insert succeeds.
        Try
            If (transaction Is Nothing) Then
                ' scope_identity() comes back as a numeric value, and CInt converts it to the
                ' Integer key. For example, a returned 57 sets ContributorId to 57.
                ContributorId = CInt(db.ExecuteScalar(insertCommand))
            Else
                ContributorId = CInt(db.ExecuteScalar(insertCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it. With a caller's
            ' transaction the connection belongs to that transaction and must stay open for its
            ' later commands and the commit.
            If transaction Is Nothing AndAlso insertCommand.Connection IsNot Nothing Then
                If insertCommand.Connection.State = ConnectionState.Open Then
                    insertCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub
#End Region
#Region "Update Method(s)"

    ''' <summary>
    ''' The Update overloads forward to the full overload, passing Nothing criteria (update by
    ''' ContributorId), no transaction, or an empty connection name (the configured default) when
    ''' those arguments are not given.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor) As Integer
        Update = Update(p_contributor, Nothing, Nothing, String.Empty)
        Exit Function
    End Function

    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction) As Integer
        Update = Update(p_contributor, Nothing, transaction, String.Empty)
        Exit Function
    End Function

    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(p_contributor, Nothing, transaction, connectionStringName)
        Exit Function
    End Function

    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor, ByVal criteria As String) As Integer
        Update = Update(p_contributor, criteria, Nothing, String.Empty)
        Exit Function
    End Function

    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(p_contributor, criteria, Nothing, connectionStringName)
        Exit Function
    End Function

    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Update = Update(p_contributor, criteria, transaction, String.Empty)
        Exit Function
    End Function

    ''' <summary>
    ''' Builds an UPDATE whose SET clause names only the properties that are not Nothing, so Nothing
    ''' means "leave this column unchanged". It returns the number of rows affected, or 0 without
    ''' touching the database when no property is set. With empty criteria the row is chosen by
    ''' p_contributor.ContributorId; otherwise the criteria text is used as the WHERE clause and the
    ''' key is ignored.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal p_contributor As p_Contributor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim updateCommand As DbCommand
        ' The SET list is assembled first, without the "update ... set" prefix. That way its
        ' length alone shows whether any column was chosen, and the prefix is inserted at position
        ' 0 afterwards.
        Dim updateCommandColumns As StringBuilder = New StringBuilder()
        If Not p_contributor.Code Is Nothing Then
            ' A comma is added only when something is already in the builder, so the first
            ' assignment has no leading separator. For example, with only Name and Status set, the
            ' result is "Name = @Name, Status = @Status".
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If

        If Not p_contributor.Name Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If Not p_contributor.Remarks Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If Not p_contributor.Status Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If

        If Not p_contributor.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If Not p_contributor.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If Not p_contributor.LastModifiedBy Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If Not p_contributor.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If Not p_contributor.ConstantId Is Nothing Then
            If Not String.IsNullOrEmpty(updateCommandColumns.ToString()) Then
                updateCommandColumns.Append(", ")
            End If
            updateCommandColumns.AppendFormat("ConstantId = {0}", db.BuildParameterName("ConstantId"))
        End If

        ' With every property Nothing there would be no SET clause, and the statement would be
        ' invalid SQL, so the method returns 0 rows affected without running anything.
        If updateCommandColumns.Length = 0 Then
            Return 0
        End If

        ' Empty criteria targets a single row by key through a parameter. Non-empty criteria is
        ' appended verbatim after " where ", so it must be a complete SQL condition, for example
        ' "Status = 2".
        If (String.IsNullOrEmpty(criteria)) Then
            updateCommandColumns.AppendFormat("  where  ContributorId = {0}", db.BuildParameterName("ContributorId"))
        Else
            updateCommandColumns.AppendFormat(" where {0}", criteria)
        End If
        ' Continuing the Name and Status example with no criteria, the final text is "update
        ' p_Contributor set Name = @Name, Status = @Status  where  ContributorId =
        ' @ContributorId".
        updateCommandColumns.Insert(0, "update p_Contributor set ")
        updateCommand = db.GetSqlStringCommand(updateCommandColumns.ToString())
        ' Parameters are added under exactly the same Is Nothing tests that chose the SET columns.
        ' Each placeholder in the text therefore has one matching parameter and no extra ones, and
        ' the two passes must be changed together.
        If Not p_contributor.Code Is Nothing Then
            db.AddInParameter(updateCommand, db.BuildParameterName("Code"), DbType.String, p_contributor.Code)
        End If
        If Not p_contributor.Name Is Nothing Then
            db.AddInParameter(updateCommand, db.BuildParameterName("Name"), DbType.String, p_contributor.Name)
        End If
        If Not p_contributor.Remarks Is Nothing Then
            db.AddInParameter(updateCommand, db.BuildParameterName("Remarks"), DbType.String, p_contributor.Remarks)
        End If
        If Not p_contributor.Status Is Nothing Then
            ' For integer columns, Int32.MinValue acts as the way to write NULL in an update,
            ' since Nothing already means "do not update". For example, Status = Int32.MinValue
            ' produces "Status = @Status" with a DBNull value.
            If p_contributor.Status.Value = Int32.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("Status"), DbType.Int32, p_contributor.Status)
            End If
        End If
        If Not p_contributor.CreatedBy Is Nothing Then
            If p_contributor.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_contributor.CreatedBy)
            End If
        End If
        If Not p_contributor.CreatedOn Is Nothing Then
            ' In Visual Basic, comparing a DateTime to Nothing tests for its default value,
            ' midnight on 1 January of year 1. Setting a date property to that value therefore
            ' writes NULL to the column.
            If p_contributor.CreatedOn.Value = Nothing Then
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_contributor.CreatedOn)
            End If
        End If
        If Not p_contributor.LastModifiedBy Is Nothing Then
            If p_contributor.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_contributor.LastModifiedBy)
            End If
        End If
        If Not p_contributor.LastModifiedOn Is Nothing Then
            If p_contributor.LastModifiedOn.Value = Nothing Then
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_contributor.LastModifiedOn)
            End If
        End If
        If Not p_contributor.ConstantId Is Nothing Then
            If p_contributor.ConstantId.Value = Int32.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("ConstantId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("ConstantId"), DbType.Int32, p_contributor.ConstantId)
            End If
        End If
        ' The key parameter is added only on the path whose WHERE clause contains the
        ' @ContributorId placeholder. With custom criteria the command has no such placeholder.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(updateCommand, db.BuildParameterName("ContributorId"), DbType.Int32, p_contributor.ContributorId)
        End If
        Try
            If (transaction Is Nothing) Then
                result = db.ExecuteNonQuery(updateCommand)
            Else
                result = db.ExecuteNonQuery(updateCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection this method owns is closed. A caller's transaction
            ' keeps its connection open.
            If transaction Is Nothing AndAlso updateCommand.Connection IsNot Nothing Then
                If updateCommand.Connection.State = ConnectionState.Open Then
                    updateCommand.Connection.Close()
                End If
            End If
        End Try
        ' ExecuteNonQuery's count of affected rows is returned. It is 0 when no row matched the
        ' key or criteria.
        Return result
    End Function

#End Region

#Region "Delete Method(s)"

    ''' <summary>
    ''' Entity-based Delete overloads pass Nothing criteria, so the row is removed by
    ''' p_contributor.ContributorId. The entity must therefore not be Nothing.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal p_contributor As p_Contributor) As Integer
        Delete = Delete(p_contributor, Nothing, Nothing, String.Empty)
        Exit Function
    End Function

    Public Overloads Shared Function Delete(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(p_contributor, Nothing, transaction, String.Empty)
        Exit Function
    End Function

    Public Overloads Shared Function Delete(ByVal p_contributor As p_Contributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(p_contributor, Nothing, transaction, connectionStringName)
        Exit Function
    End Function

    ''' <summary>
    ''' Criteria-based overloads pass Nothing for the entity. The criteria must then be non-empty,
    ''' because the empty-criteria path reads the key from the entity.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        Exit Function
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        Exit Function
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
        Exit Function
    End Function

    ''' <summary>
    ''' Builds "delete from p_Contributor" and adds either a key filter or the caller's criteria. It
    ''' runs the statement inside the given transaction if one is supplied and returns the number of
    ''' rows deleted.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal p_contributor As p_Contributor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim deleteCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from p_Contributor")
        ' With empty criteria the statement becomes "delete from p_Contributor where ContributorId
        ' =  @ContributorId". Otherwise the criteria string is appended verbatim as the WHERE
        ' condition.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where ContributorId =  {0}", db.BuildParameterName("ContributorId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        deleteCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter is bound only when the text contains its placeholder, which is the
        ' empty-criteria case. That case is also why p_contributor must be set when no criteria is
        ' given.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(deleteCommand, db.BuildParameterName("ContributorId"), DbType.Int32, p_contributor.ContributorId)
        End If
        Try
            If (transaction Is Nothing) Then
                result = db.ExecuteNonQuery(deleteCommand)
            Else
                result = db.ExecuteNonQuery(deleteCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when no transaction was supplied. A caller's transaction
            ' keeps using its connection after this delete.
            If transaction Is Nothing AndAlso deleteCommand.Connection IsNot Nothing Then
                If deleteCommand.Connection.State = ConnectionState.Open Then
                    deleteCommand.Connection.Close()
                End If
            End If
        End Try

        Return result
    End Function

#End Region

#Region "Select Method(s)"

    ''' <summary>
    ''' Selects every column of p_Contributor, filtered by criteria when it is non-empty. Criteria
    ''' is raw SQL placed after " where ", so "Status = 1" yields "select * from p_Contributor where
    ''' Status = 1". The result is always a list; it is empty, not Nothing, when no rows match.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Contributor)
        Dim sqlQuery As String = "select * from p_Contributor"
        If Not String.IsNullOrEmpty(criteria) Then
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
            ' ExecuteReader is called with plain command text and no parameters. The reader is
            ' handed straight to BuildList, which consumes every row before the Finally block
            ' closes it.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally, so it is released even when mapping a row throws.
            ' The Nothing check covers a failure inside ExecuteReader itself, before any reader
            ' exists.
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' With no arguments, Retrieve returns every row from the default connection.
    ''' </summary>
    Public Overloads Shared Function Retrieve() As List(Of p_Contributor)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of p_Contributor)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Turns the key into a criteria string, for example 42 becomes "ContributorId = 42", and
    ''' returns the first matching object, or Nothing when no row has that key.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal contributorid As Int32, ByVal connectionStringName As String) As p_Contributor
        Dim p_contributorList As List(Of p_Contributor) = Retrieve(String.Format("ContributorId = {0}", contributorid), connectionStringName)
        If p_contributorList.Count = 0 Then
            Return Nothing
        End If
        Return p_contributorList(0)
    End Function
    Public Overloads Shared Function RetrieveByKey(ByVal contributorid As Int32) As p_Contributor
        RetrieveByKey = RetrieveByKey(contributorid, String.Empty)
    End Function
    ''' <summary>
    ''' Reads every remaining row from the reader and maps each column by name onto a new
    ''' p_Contributor object. A NULL column leaves its property at the default of a new object. Each
    ''' of the ten named columns must be present in the result set, which "select *" on this table
    ''' provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Contributor)
        Dim p_contributorList As List(Of p_Contributor) = New List(Of p_Contributor)
        Dim p_contributor As p_Contributor
        While dataReader.Read()
            p_contributor = New p_Contributor()
            ' The IsDBNull test comes before each CType because converting DBNull to Integer,
            ' String or DateTime would throw.
            If Not IsDBNull(dataReader("ContributorId")) Then
                p_contributor.ContributorId = CType(dataReader("ContributorId"), Integer)
            End If
            If Not IsDBNull(dataReader("Code")) Then
                p_contributor.Code = CType(dataReader("Code"), String)
            End If
            If Not IsDBNull(dataReader("Name")) Then
                p_contributor.Name = CType(dataReader("Name"), String)
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                p_contributor.Remarks = CType(dataReader("Remarks"), String)
            End If
            If Not IsDBNull(dataReader("Status")) Then
                p_contributor.Status = CType(dataReader("Status"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                p_contributor.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                p_contributor.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                p_contributor.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                p_contributor.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("ConstantId")) Then
                p_contributor.ConstantId = CType(dataReader("ConstantId"), Integer)
            End If
            p_contributorList.Add(p_contributor)
        End While
        Return p_contributorList
    End Function

#End Region

#Region "DataTable Convertion Method"
    ''' <summary>
    ''' Copies each DataTable row into a new p_Contributor by matching every public property name to
    ''' a column of the same name. It returns Nothing, not an empty list, when the table has no
    ''' rows. A property with no matching column makes the row indexer throw.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_Contributor)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim p_contributorList As List(Of p_Contributor) = New List(Of p_Contributor)
        Dim p_contributor As p_Contributor = New p_Contributor()
        ' The property list is read once from a sample object and reused for every row, because
        ' the property set is the same for each p_Contributor.
        Dim properties() As System.Reflection.PropertyInfo = p_contributor.GetType().GetProperties()
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            p_contributor = New p_Contributor()
            For Each itemProperty As System.Reflection.PropertyInfo In properties
                ' DBNull column values become Nothing on the property. Any other value is assigned
                ' directly, so the column's type must be assignable to the property's type.
                If dr(itemProperty.Name) Is System.DBNull.Value Then
                    itemProperty.SetValue(p_contributor, Nothing, Nothing)
                Else
                    itemProperty.SetValue(p_contributor, dr(itemProperty.Name), Nothing)
                End If
            Next
            p_contributorList.Add(p_contributor)
        Next
        p_contributor = Nothing
        properties = Nothing

        Return p_contributorList

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the list's first element and one
    ''' row per element. It returns Nothing for an empty list, and the list itself must not be
    ''' Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_contributorList As List(Of p_Contributor)) As DataTable
        If p_contributorList.Count = 0 Then
            Return Nothing
        End If
        Dim properties() As Reflection.PropertyInfo = p_contributorList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While (i < properties.Length)
            Dim property1 As Reflection.PropertyInfo = properties(i)
            ' DataColumn does not take a Nullable type, so for a generic property type the type
            ' argument is extracted from its name. For example, "System.Nullable`1[System.Int32]"
            ' becomes "[System.Int32]" after Substring from "[", and "System.Int32" once the
            ' brackets are removed. That name is then resolved by Type.GetType without throwing
            ' and ignoring case.
            If (property1.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(property1.Name, Type.GetType(property1.PropertyType.ToString().Substring(property1.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(property1.Name, property1.PropertyType))
            End If
            i += 1
        End While
        Dim dr As DataRow
        Dim p_contributor As p_Contributor
        i = 0
        While (i < p_contributorList.Count)
            p_contributor = p_contributorList(i)
            dr = dt.NewRow()
            Dim j As Integer = 0
            While (j < properties.Length)
                Dim property1 As Reflection.PropertyInfo = properties(j)
                ' A property that is Nothing, such as an unset nullable field, is stored as
                ' DBNull, because a DataRow holds missing values that way rather than as Nothing.
                If (property1.GetValue(p_contributor, Nothing) Is Nothing) Then
                    dr(property1.Name) = DBNull.Value
                Else
                    dr(property1.Name) = property1.GetValue(p_contributor, Nothing)
                End If
                j += 1
            End While
            ' Each filled row is added to the table only after all of its columns are set, so the
            ' table never holds a partly populated row.
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        properties = Nothing

        Return dt
    End Function

#End Region
End Class
End Namespace
