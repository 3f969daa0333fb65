#Region "Namespace"
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Text

#End Region

Namespace DataAccessLayer
''' <summary>
''' Shared data access class for the r_RatioFormulaBuilder table, with no instance state. Every
''' method that runs SQL creates its own Database from DatabaseFactory, using the passed connection
''' string name or, when that is Nothing or empty, ConfigManager.ConnectionStringName. Callers that
''' pass a DbTransaction own its connection: the command runs on that transaction, and none of the
''' methods here close the connection in that case.
''' </summary>
Public Class r_RatioFormulaBuilderDalc

#Region "Insert Overload Method"

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder)
        ' Placeholder for the ByRef argument of the full overload. The new identity is written
        ' into it and then thrown away, because this overload returns nothing.
        Dim RatioFormulaBuilderId As Integer = 0
        Insert(r_ratioformulabuilder, Nothing, String.Empty, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal connectionStringName As String)
        Dim RatioFormulaBuilderId As Integer = 0
        Insert(r_ratioformulabuilder, Nothing, connectionStringName, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByRef RatioFormulaBuilderId As Integer)
        ' Passes the caller's variable by reference, so after a successful insert it holds the new
        ' RatioFormulaBuilderId.
        Insert(r_ratioformulabuilder, Nothing, String.Empty, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal connectionStringName As String, ByRef RatioFormulaBuilderId As Integer)
        Insert(r_ratioformulabuilder, Nothing, connectionStringName, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction, ByRef RatioFormulaBuilderId As Integer)
        ' An empty connection string name makes the full overload use the configured default.
        Insert(r_ratioformulabuilder, transaction, String.Empty, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim RatioFormulaBuilderId As Integer = 0
        Insert(r_ratioformulabuilder, transaction, connectionStringName, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction)
        Dim RatioFormulaBuilderId As Integer = 0
        Insert(r_ratioformulabuilder, transaction, String.Empty, RatioFormulaBuilderId)
    End Sub

    ' Insert record in  r_RatioFormulaBuilder table.
    Public Overloads Shared Sub Insert(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RatioFormulaBuilderId As Integer)
        ' All Insert overloads end up here. Each nullable property becomes either its value or
        ' DBNull, the row is inserted, and the generated key comes back through
        ' RatioFormulaBuilderId.
        Dim db As Database

        ' If no connection string name is passed then fetch the default
        If String.IsNullOrEmpty(connectionStringName) Then
            ' DatabaseFactory resolves the Database from the configured connection string name, so
            ' the SQL dialect and parameter prefix come from that configuration.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim ParameterValue As Object
        Dim sqlQuery As New StringBuilder

        ' The column list and the placeholder list must stay in the same order. Values are bound
        ' later by parameter name, not by position, so each placeholder name must match a name
        ' passed to AddInParameter below.
        sqlQuery.Append("insert into r_RatioFormulaBuilder(")
        sqlQuery.Append("[GroupCodeId], [Name], [Caption], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("GroupCodeId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Caption"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")

        ' Added if any auto generated column
        sqlQuery.Append(" select scope_identity()")

        ' The insert and the trailing select run as one batch on one command. That lets
        ' scope_identity() return the identity created by this insert, rather than one from
        ' another session.
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString)

        ' A missing GroupCodeId is stored as NULL. Unlike Update, Insert does not treat
        ' Integer.MinValue as NULL; that value is sent as a number.
        If r_ratioformulabuilder.GroupCodeId IsNot Nothing Then
            ParameterValue = r_ratioformulabuilder.GroupCodeId
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("GroupCodeId"), DbType.Int32, ParameterValue)

        ' Name and Caption go in as NULL only when Nothing. An empty string is stored as an empty
        ' string.
        If r_ratioformulabuilder.Name IsNot Nothing Then
            ParameterValue = r_ratioformulabuilder.Name
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, ParameterValue)

        If r_ratioformulabuilder.Caption IsNot Nothing Then
            ParameterValue = r_ratioformulabuilder.Caption
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Caption"), DbType.String, ParameterValue)

        If r_ratioformulabuilder.CreatedBy IsNot Nothing Then
            ParameterValue = r_ratioformulabuilder.CreatedBy
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, ParameterValue)

        ' Date.MinValue counts as "not set" here, so both Nothing and MinValue become NULL.
        ' Date.MinValue also lies below the range that SQL Server's datetime type accepts.
        If r_ratioformulabuilder.CreatedOn IsNot Nothing AndAlso r_ratioformulabuilder.CreatedOn.Value <> DateTime.MinValue Then
            ParameterValue = r_ratioformulabuilder.CreatedOn
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, ParameterValue)

        If r_ratioformulabuilder.LastModifiedBy IsNot Nothing Then
            ParameterValue = r_ratioformulabuilder.LastModifiedBy
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, ParameterValue)

        ' Follows the same Nothing/MinValue-to-NULL rule as CreatedOn.
        If r_ratioformulabuilder.LastModifiedOn IsNot Nothing AndAlso r_ratioformulabuilder.LastModifiedOn.Value <> DateTime.MinValue Then
            ParameterValue = r_ratioformulabuilder.LastModifiedOn
        Else
            ParameterValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, ParameterValue)

        Try

            If transaction Is Nothing Then
                ' ExecuteScalar returns the first column of the first result set, here the
                ' scope_identity() value. It is converted to Integer on assignment, so the ByRef
                ' argument changes only if the command succeeds.
                RatioFormulaBuilderId = db.ExecuteScalar(sqlCommand)
            Else
                RatioFormulaBuilderId = db.ExecuteScalar(sqlCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it. Closing a transaction's
            ' connection would end the caller's unit of work before it commits.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Overload Method"

    ' Updates a record in the r_RatioFormulaBuilder table.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder) As Integer

        ' Call overloaded update method
        Dim isSuccess As Integer = Update(r_ratioformulabuilder, Nothing, Nothing, String.Empty)

        ' Returns the ExecuteNonQuery row count from the full overload: normally 1 when the key
        ' matches and 0 when it does not.
        Return isSuccess
    End Function

    ' Updates a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction) As Integer

        ' Call overloaded update method
        Dim isSuccess As Integer = Update(r_ratioformulabuilder, Nothing, transaction, String.Empty)

        Return isSuccess
    End Function

    ' Updates a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Call overloaded update method
        Dim isSuccess As Integer = Update(r_ratioformulabuilder, Nothing, transaction, connectionStringName)

        Return isSuccess
    End Function

    ' Updates a record in the r_RatioFormulaBuilder table.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal criteria As String) As Integer

        ' Call overloaded update method
        Dim isSuccess As Integer = Update(r_ratioformulabuilder, criteria, Nothing, String.Empty)

        ' With a criteria string, the WHERE clause comes from that text, and the entity's
        ' RatioFormulaBuilderId is ignored.
        Return isSuccess
    End Function

    ' Updates a record in the r_RatioFormulaBuilder table.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        ' Call overloaded update method
        Dim isSuccess As Integer = Update(r_ratioformulabuilder, criteria, Nothing, connectionStringName)

        Return isSuccess
    End Function


    ' Updates a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        ' Call overloaded update method
        Dim isSuccess As Integer = Update(r_ratioformulabuilder, criteria, transaction, String.Empty)

        Return isSuccess
    End Function

    ' Updates a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Update(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' All Update overloads end up here. Only properties that are not Nothing go into the SET
        ' clause, so Nothing means "leave this column unchanged", not "set it to NULL".
        Dim db As Database

        ' If no connection string name is passed then fetch the default
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim isSuccess As Integer
        Dim sqlQuery As New StringBuilder

        ' Each block adds a comma only when something is already in the builder. For example, if
        ' only GroupCodeId and Caption are set, the text becomes "GroupCodeId = p1, Caption = p2",
        ' with p1 and p2 standing for the BuildParameterName results.
        If r_ratioformulabuilder.GroupCodeId IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("GroupCodeId = {0}", db.BuildParameterName("GroupCodeId"))

        End If

        If r_ratioformulabuilder.Name IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))

        End If

        If r_ratioformulabuilder.Caption IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))

        End If

        If r_ratioformulabuilder.CreatedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        ' Here a CreatedOn equal to Date.MinValue still enters the SET clause, because the
        ' MinValue check comes later, when parameters are bound, and maps it to NULL.
        If r_ratioformulabuilder.CreatedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If r_ratioformulabuilder.LastModifiedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If r_ratioformulabuilder.LastModifiedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        ' Nothing to set, so no record is updated
        If sqlQuery.Length = 0 Then
            ' Returns before any database call, so an entity with every updatable property Nothing
            ' causes no round trip.
            Return 0
        End If

        ' Without criteria, the row is chosen by its key. With criteria, the text is appended
        ' verbatim, so it must be a valid SQL condition for this table and may match many rows.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  RatioFormulaBuilderId = {0}", db.BuildParameterName("RatioFormulaBuilderId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' Start the query with the keyword
        sqlQuery.Insert(0, "update r_RatioFormulaBuilder set ")

        ' The UPDATE keyword is inserted at the front only after the SET list and WHERE clause are
        ' complete. That is why the emptiness test above can check the builder's length.
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If r_ratioformulabuilder.GroupCodeId IsNot Nothing Then

            ' Because Nothing means "skip this column", Integer.MinValue is the value a caller
            ' uses to write NULL into an integer column through Update.
            If r_ratioformulabuilder.GroupCodeId.Value = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("GroupCodeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("GroupCodeId"), DbType.Int32, r_ratioformulabuilder.GroupCodeId)
            End If

        End If

        ' Name has no sentinel, so Update can change it to any string but never to NULL. An empty
        ' string is written as an empty string.
        If r_ratioformulabuilder.Name IsNot Nothing Then

            db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, r_ratioformulabuilder.Name)

        End If

        If r_ratioformulabuilder.Caption IsNot Nothing Then

            db.AddInParameter(sqlCommand, db.BuildParameterName("Caption"), DbType.String, r_ratioformulabuilder.Caption)

        End If

        If r_ratioformulabuilder.CreatedBy IsNot Nothing Then

            ' Same sentinel rule as GroupCodeId: Integer.MinValue writes NULL, and any other value
            ' is written as given.
            If r_ratioformulabuilder.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, r_ratioformulabuilder.CreatedBy)
            End If

        End If

        If r_ratioformulabuilder.CreatedOn IsNot Nothing Then

            ' Date.MinValue writes NULL into CreatedOn, matching the way Insert treats that value.
            If r_ratioformulabuilder.CreatedOn.Value = Date.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, r_ratioformulabuilder.CreatedOn)
            End If

        End If

        If r_ratioformulabuilder.LastModifiedBy IsNot Nothing Then

            If r_ratioformulabuilder.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, r_ratioformulabuilder.LastModifiedBy)
            End If

        End If

        If r_ratioformulabuilder.LastModifiedOn IsNot Nothing Then

            If r_ratioformulabuilder.LastModifiedOn.Value = Date.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, r_ratioformulabuilder.LastModifiedOn)
            End If

        End If

        If String.IsNullOrEmpty(criteria) Then
            ' The key parameter is bound only when the WHERE clause built earlier refers to it,
            ' that is, when no criteria were given.
            db.AddInParameter(sqlCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, r_ratioformulabuilder.RatioFormulaBuilderId)
        End If

        Try

            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows affected, and this becomes the
                ' method's result.
                isSuccess = db.ExecuteNonQuery(sqlCommand)
            Else
                isSuccess = db.ExecuteNonQuery(sqlCommand, transaction)

            End If

        Catch ex As Exception
            Throw ex

        Finally

            ' Same rule as in Insert: only a connection opened for this call is closed here.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If

        End Try

        ' The result is a row count, not a success flag. A criteria-based update can return more
        ' than 1, and no matching row gives 0.
        Return isSuccess

    End Function

#End Region

#Region "Delete Overload Method"

    ' Deletes a record in the r_RatioFormulaBuilder table.
    Public Overloads Shared Function Delete(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder) As Integer

        ' Deletes by the entity's RatioFormulaBuilderId, since no criteria are passed.
        Dim isSuccess As Integer = Delete(r_ratioformulabuilder, Nothing, Nothing, String.Empty)

        Return isSuccess
    End Function

    ' Deletes a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Delete(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction) As Integer

        ' Call overloaded delete method
        Dim isSuccess As Integer = Delete(r_ratioformulabuilder, Nothing, transaction, String.Empty)

        Return isSuccess
    End Function

    ' Deletes a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Delete(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Call overloaded delete method
        Dim isSuccess As Integer = Delete(r_ratioformulabuilder, Nothing, transaction, connectionStringName)

        Return isSuccess
    End Function

    ' Deletes records in the r_RatioFormulaBuilder table.
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

        ' Call overloaded delete method
        Dim isSuccess As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

        ' These criteria overloads pass Nothing as the entity. With an empty criteria string, the
        ' full overload would read RatioFormulaBuilderId from Nothing and throw a
        ' NullReferenceException.
        Return isSuccess
    End Function

    ' Deletes records in the r_RatioFormulaBuilder table.
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        ' Call overloaded delete method
        Dim isSuccess As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

        Return isSuccess
    End Function

    ' Deletes records in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        ' Call overloaded delete method
        Dim isSuccess As Integer = Delete(Nothing, criteria, transaction, String.Empty)

        Return isSuccess
    End Function

    ' Deletes a record in the r_RatioFormulaBuilder table under a transaction.
    Public Overloads Shared Function Delete(ByVal r_ratioformulabuilder As R_RatioFormulaBuilder, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' All Delete overloads end up here. The DELETE targets either the single key of the given
        ' entity or every row matching the criteria text.
        Dim db As Database

        ' If no connection string name is passed then fetch the default
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim isSuccess As Integer

        Dim sqlQuery As New StringBuilder

        sqlQuery.AppendFormat("delete from r_RatioFormulaBuilder")

        ' Without criteria, the entity decides the row. With criteria, the entity is never read,
        ' so it may be Nothing.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where RatioFormulaBuilderId =  {0}", db.BuildParameterName("RatioFormulaBuilderId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' Requires a non-Nothing entity whenever criteria is empty.
            db.AddInParameter(sqlCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, r_ratioformulabuilder.RatioFormulaBuilderId)
        End If

        Try
            If transaction Is Nothing Then
                ' The result is the number of rows deleted: 0 when nothing matched, possibly many
                ' with criteria.
                isSuccess = db.ExecuteNonQuery(sqlCommand)
            Else
                isSuccess = db.ExecuteNonQuery(sqlCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call opened is closed, so a caller's transaction stays usable
            ' after the delete.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

        ' Returns the deleted-row count from ExecuteNonQuery.
        Return isSuccess
    End Function

#End Region

#Region "Retrieve Overload Method"

    ' Retrieve records from the r_RatioFormulaBuilder.
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of R_RatioFormulaBuilder)
        Dim db As Database
        Dim dataReader As DbDataReader
        ' Reads every column. BuildList then picks the columns it needs by name.
        Dim sqlQuery As String = "select * from r_RatioFormulaBuilder"
        ' The criteria text is appended verbatim after " where ", so it must be a complete SQL
        ' condition. An empty criteria string returns the whole table.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " + criteria
        End If
        ' If no connection string name is passed then fetch the default
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        dataReader = Nothing
        Try

            ' Runs without a transaction on a connection that the Database opens for this reader.
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)

            ' The list is fully built before the Finally block runs, so closing the reader
            ' afterwards does not lose rows.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally

            ' Close the dataReader
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    ' Retrieve records from the r_RatioFormulaBuilder.
    Public Overloads Shared Function Retrieve() As List(Of R_RatioFormulaBuilder)

        ' No criteria and the default connection, so this returns every row in the table.
        Dim r_ratioformulabuilderList As List(Of R_RatioFormulaBuilder) = Retrieve(String.Empty, String.Empty)

        Return r_ratioformulabuilderList

    End Function

    ' Retrieve records from the r_RatioFormulaBuilder.
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of R_RatioFormulaBuilder)

        ' Uses the configured default connection with the caller's criteria.
        Dim r_ratioformulabuilderList As List(Of R_RatioFormulaBuilder) = Retrieve(criteria, String.Empty)

        Return r_ratioformulabuilderList

    End Function

#End Region

#Region "RetrieveByKey Overload Method"

    ' Retrieve a record from the r_RatioFormulaBuilder.
    Public Overloads Shared Function RetrieveByKey(ByVal ratioformulabuilderid As Integer, ByVal connectionStringName As String) As R_RatioFormulaBuilder

        ' The integer key is formatted straight into the criteria string, so the condition holds
        ' only digits and an optional minus sign. For example, 42 gives "RatioFormulaBuilderId =
        ' 42".
        Dim r_ratioformulabuilderList As List(Of R_RatioFormulaBuilder) = Retrieve(String.Format("RatioFormulaBuilderId = {0}", ratioformulabuilderid), connectionStringName)

        ' No matching row gives Nothing rather than an empty object.
        If r_ratioformulabuilderList.Count = 0 Then
            Return Nothing
        End If

        ' If the key matched more than one row, only the first one read is returned.
        Return r_ratioformulabuilderList(0)
    End Function

    ' Retrieve a record from the r_RatioFormulaBuilder.
    Public Overloads Shared Function RetrieveByKey(ByVal ratioformulabuilderid As Integer) As R_RatioFormulaBuilder

        ' Uses the default connection string.
        Dim r_ratioformulabuilderList As R_RatioFormulaBuilder = RetrieveByKey(ratioformulabuilderid, String.Empty)

        Return r_ratioformulabuilderList
    End Function

#End Region

#Region "BuildList Method"

    ' Builds the list of objects from the data reader.
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of R_RatioFormulaBuilder)
        ' Turns each reader row into a new R_RatioFormulaBuilder. The reader must include all
        ' eight named columns, or the indexer throws.
        Dim r_ratioformulabuilderList As New List(Of R_RatioFormulaBuilder)
        Dim ratioFormulaBuilder As R_RatioFormulaBuilder
        While dataReader.Read()
            ratioFormulaBuilder = New R_RatioFormulaBuilder()

            ' A NULL column leaves the property as the new instance left it. A non-NULL value is
            ' converted with CInt, CStr or CDate to the property's type.
            If Not IsDBNull(dataReader("RatioFormulaBuilderId")) Then
                ratioFormulaBuilder.RatioFormulaBuilderId = CInt(dataReader("RatioFormulaBuilderId"))
            End If

            If Not IsDBNull(dataReader("GroupCodeId")) Then
                ratioFormulaBuilder.GroupCodeId = CInt(dataReader("GroupCodeId"))
            End If

            If Not IsDBNull(dataReader("Name")) Then
                ratioFormulaBuilder.Name = CStr(dataReader("Name"))
            End If

            If Not IsDBNull(dataReader("Caption")) Then
                ratioFormulaBuilder.Caption = CStr(dataReader("Caption"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                ratioFormulaBuilder.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                ratioFormulaBuilder.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                ratioFormulaBuilder.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                ratioFormulaBuilder.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            ' Rows are added in the order the reader returns them. Without an ORDER BY, that order
            ' is up to the database.
            r_ratioformulabuilderList.Add(ratioFormulaBuilder)
        End While

        Return r_ratioformulabuilderList

    End Function

#End Region

#Region "Type-Specific ToListOfObjects Method"
    ' Returns the strongly typed list of objects from the specified DataTable object
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of R_RatioFormulaBuilder)
        ' An empty table gives Nothing, not an empty list, so callers must check for Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim r_ratioformulabuilderList As New List(Of R_RatioFormulaBuilder)
        Dim ratioFormulaBuilder As R_RatioFormulaBuilder = New R_RatioFormulaBuilder
        Dim dr As DataRow
        ' Property metadata is read once and reused for every row. Every public property of
        ' R_RatioFormulaBuilder must exist as a column in the table, or the DataRow indexer
        ' throws.
        Dim dpis As System.Reflection.PropertyInfo() = ratioFormulaBuilder.GetType().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ratioFormulaBuilder = New R_RatioFormulaBuilder

            For Each dpi As System.Reflection.PropertyInfo In dpis
                ' DBNull becomes Nothing, which for nullable properties means "no value".
                If dr(dpi.Name) Is DBNull.Value Then
                    dpi.SetValue(ratioFormulaBuilder, Nothing, Nothing)
                Else
                    ' The cell value is assigned as it is. Its runtime type must fit the property
                    ' type, or SetValue throws.
                    dpi.SetValue(ratioFormulaBuilder, dr(dpi.Name), Nothing)
                End If
            Next

            r_ratioformulabuilderList.Add(ratioFormulaBuilder)
        Next

        ratioFormulaBuilder = Nothing
        dpis = Nothing

        Return r_ratioformulabuilderList

    End Function

#End Region

#Region "Type-Specific ToDataTable Method"
    ' Returns the DataTable of the specified list of object.
    Public Shared Function ToDataTable(ByVal r_ratioformulabuilderList As List(Of R_RatioFormulaBuilder)) As DataTable

        ' An empty list gives Nothing instead of a table with columns but no rows.
        If r_ratioformulabuilderList.Count = 0 Then
            Return Nothing
        End If

        ' Columns are taken from the first item's runtime type, so every item is assumed to have
        ' the same properties.
        Dim dpis As System.Reflection.PropertyInfo() = r_ratioformulabuilderList(0).GetType().GetProperties()
        Dim dt As New DataTable
        For i As Integer = 0 To dpis.Length - 1

            Dim dpi As System.Reflection.PropertyInfo = dpis(i)
            ' A DataColumn cannot be typed as Nullable(Of T), so generic property types are
            ' reduced to their argument type.
            If dpi.PropertyType.IsGenericType Then
                ' Example: Nullable(Of Integer) prints as "System.Nullable`1[System.Int32]". The
                ' substring from "[" gives "[System.Int32]", and removing the brackets gives
                ' "System.Int32". Type.GetType then resolves this with throwOnError False and
                ' ignoreCase True.
                dt.Columns.Add(New DataColumn(dpi.Name, Type.GetType(dpi.PropertyType.ToString().Substring(dpi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String give a column of that same type.
                dt.Columns.Add(New DataColumn(dpi.Name, dpi.PropertyType))
            End If
        Next

        Dim dr As DataRow
        Dim ratioFormulaBuilder As R_RatioFormulaBuilder

        For i As Integer = 0 To r_ratioformulabuilderList.Count - 1
            ratioFormulaBuilder = r_ratioformulabuilderList(i)
            dr = dt.NewRow()

            For j As Integer = 0 To dpis.Length - 1

                Dim dpi As System.Reflection.PropertyInfo = dpis(j)
                ' Nothing becomes DBNull, since a DataRow does not store Nothing for a missing
                ' value.
                If dpi.GetValue(ratioFormulaBuilder, Nothing) Is Nothing Then
                    dr(dpi.Name) = DBNull.Value
                Else
                    dr(dpi.Name) = dpi.GetValue(ratioFormulaBuilder, Nothing)
                End If

            Next

            ' Rows are added in list order, so row i of the table matches item i of the list.
            dt.Rows.Add(dr)
        Next

        dr = Nothing
        dpis = Nothing

        Return dt
    End Function
#End Region

End Class
End Namespace
