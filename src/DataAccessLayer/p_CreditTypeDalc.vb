#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Reads and writes rows of the p_CreditType table through Enterprise Library's Database
    ''' abstraction, mapping each row to a p_CreditType object. Every Insert, Update and Delete
    ''' overload forwards to one worker method with four parameters. That worker picks the database
    ''' from the given connection string name or the configured default, builds SQL text with
    ''' parameters, and runs it either on its own connection or inside a DbTransaction supplied by
    ''' the caller. Retrieve builds a select with optional raw criteria and hands the reader to
    ''' BuildList, and RetrieveByKey narrows that to one key. ToListOfObjects and ToDataTable
    ''' convert between lists and DataTables by matching public property names to column names,
    ''' without touching the database.
    ''' </summary>
    Public Class p_CreditTypeDalc


#Region "Insert Overloads Method"

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType)

            ' Call Insert With Identity Check
            Insert(p_credittype, Nothing, [String].Empty, 0)

        End Sub

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByVal connectionStringName As String)

            ' Call Insert With Identity Check
            Insert(p_credittype, Nothing, connectionStringName, 0)

        End Sub

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByRef CreditTypeId As Int32)

            ' Call Insert With Identity Check
            Insert(p_credittype, Nothing, [String].Empty, CreditTypeId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByVal connectionStringName As String, ByRef CreditTypeId As Int32)

            ' Call Insert With Identity Check
            Insert(p_credittype, Nothing, connectionStringName, CreditTypeId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction, ByRef CreditTypeId As Int32)

            ' Call Insert With Identity Check
            Insert(p_credittype, transaction, String.Empty, CreditTypeId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            ' Call Insert With Identity Check
            Insert(p_credittype, transaction, connectionStringName, 0)

        End Sub

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction)

            ' Call Insert With Identity Check
            Insert(p_credittype, transaction, [String].Empty, 0)

        End Sub

#End Region ' Insert Overloads Method

#Region "Insert Method"

        ''' <summary>
        ''' Inserts a record into the p_CreditType table.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CreditTypeId As Int32)

            ' An empty or Nothing connection string name falls back to the default name in
            ' ConfigManager.ConnectionStringName, so the overloads that pass String.Empty always
            ' reach the configured database.
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            ' The statement is assembled as text whose placeholders are produced by
            ' db.BuildParameterName. The same call names the parameters added below, so
            ' placeholder and parameter always match for whichever database type the factory
            ' returns.
            Dim sql As StringBuilder = Nothing

            ' create a string builder and the insert command
            sql = New StringBuilder
            sql.Append("insert into p_CreditType(")
            ' All eight data columns are always listed and always bound. A property with no value
            ' is stored as NULL, not skipped. CreditTypeId is left out because the database
            ' generates it.
            sql.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            ' Each placeholder is formatted with a leading comma except the first, so the values
            ' list lines up one to one with the column list above; adding a column means adding it
            ' in both places and binding it below.
            sql.Append(String.Format("{0}", db.BuildParameterName("Code")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("Name")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("Remarks")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("Status")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
            sql.Append(")")
            ' The insert and this select run as one batch, so the single scalar read back by
            ' ExecuteScalar is the identity value that SQL Server generated for this insert within
            ' the same scope.
            sql.Append(" select scope_identity()")
            ' create the command object
            dbCommand = db.GetSqlStringCommand(sql.ToString())
            Dim parameterValue As Object
            ' load the parameters
            parameterValue = If(p_credittype.Code IsNot Nothing, CObj(p_credittype.Code), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, parameterValue)
            parameterValue = If(p_credittype.Name IsNot Nothing, CObj(p_credittype.Name), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, parameterValue)
            parameterValue = If(p_credittype.Remarks IsNot Nothing, CObj(p_credittype.Remarks), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, parameterValue)
            ' Status and the other Int32 fields are sent as their value whenever HasValue is true.
            ' Insert treats no Int32 value as a marker for NULL.
            parameterValue = If(p_credittype.Status.HasValue, CObj(p_credittype.Status), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, parameterValue)
            parameterValue = If(p_credittype.CreatedBy.HasValue, CObj(p_credittype.CreatedBy), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
            ' DateTime.MinValue is treated the same as no value. For example, CreatedOn = Nothing
            ' and CreatedOn = Date.MinValue both store NULL, while any other date is stored as
            ' given.
            parameterValue = If(p_credittype.CreatedOn.HasValue AndAlso p_credittype.CreatedOn.Value <> DateTime.MinValue, CObj(p_credittype.CreatedOn), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
            parameterValue = If(p_credittype.LastModifiedBy.HasValue, CObj(p_credittype.LastModifiedBy), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
            parameterValue = If(p_credittype.LastModifiedOn.HasValue AndAlso p_credittype.LastModifiedOn.Value <> DateTime.MinValue, CObj(p_credittype.LastModifiedOn), DBNull.Value)
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
            ' With no transaction, ExecuteScalar uses a connection of its own. With one, the
            ' statement joins the caller's transaction and connection, so the insert commits or
            ' rolls back with the caller's other work.
            Try
                ' execute the command
                If transaction Is Nothing Then
                    ' CreditTypeId is ByRef, so the new identity reaches the caller only through
                    ' overloads that pass their own variable. Overloads that pass the literal 0
                    ' run the same insert and discard the new key.
                    CreditTypeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CreditTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when this method owns it; a transaction's
                ' connection belongs to the caller and must stay open for its remaining statements
                ' and its commit or rollback.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region ' Insert Method

#Region "Update Overloads Method"

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType) As Int32

            ' Call update with transaction
            Return Update(p_credittype, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction) As Int32

            ' Call Update with transaction
            Return Update(p_credittype, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            ' Call Update with transaction
            Return Update(p_credittype, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType, ByVal criteria As String) As Int32

            ' Call Update with transaction
            Return Update(p_credittype, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType, ByVal criteria As String, ByVal connectionStringName As String) As Int32

            ' Call Update with transaction
            Return Update(p_credittype, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            ' Call Update with transaction
            Return Update(p_credittype, criteria, transaction, String.Empty)

        End Function

#End Region ' Update Overloads Method

#Region "Update Method"

        ''' <summary>
        ''' Updates a record in the p_CreditType table.
        ''' </summary>
        Public Shared Function Update(ByVal p_credittype As p_CreditType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            ' Connection choice works as in Insert: an empty name means the configured default
            ' database.
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sql As StringBuilder = Nothing
            ' build the sql string
            sql = New StringBuilder
            ' The SET list contains only properties that are not Nothing, so Nothing means leave
            ' this column unchanged. Each clause adds a comma first only when the builder already
            ' holds a clause.
            If p_credittype.Code IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If
            ' Because a Nothing string is skipped rather than written, this method cannot set
            ' Code, Name or Remarks to NULL. An empty string is still written as an empty string.
            If p_credittype.Name IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If p_credittype.Remarks IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            ' Example: with only Code = "A" and Status = 2 set, the builder holds "Code = @Code,
            ' Status = @Status" once the parameter names are formatted with SQL Server's @ prefix.
            If p_credittype.Status IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If p_credittype.CreatedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_credittype.CreatedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_credittype.LastModifiedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_credittype.LastModifiedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property was set there is nothing to update, so 0 is returned without
            ' opening a connection or running any statement.
            If sql.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is found by the entity's own CreditTypeId. Otherwise the
            ' criteria text is placed verbatim after where, and every matching row receives the
            ' same values.
            If [String].IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  CreditTypeId = {0}", db.BuildParameterName("CreditTypeId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' The update prefix is inserted only now, so that the emptiness checks above measured
            ' the SET list alone. The earlier example becomes "update p_CreditType set Code =
            ' @Code, Status = @Status  where  CreditTypeId = @CreditTypeId".
            sql.Insert(0, "update p_CreditType set ")
            ' create the command object
            dbCommand = db.GetSqlStringCommand(sql.ToString())
            ' load the parameters
            If p_credittype.Code IsNot Nothing Then
                ' Parameters are added under the same conditions that added their placeholders, so
                ' the command never has a placeholder without a value or a value without a
                ' placeholder.
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_credittype.Code)
            End If
            If p_credittype.Name IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_credittype.Name)
            End If
            If p_credittype.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_credittype.Remarks)
            End If
            If p_credittype.Status IsNot Nothing Then
                ' Int32.MinValue is the way to request NULL for an integer column, since Nothing
                ' already means unchanged. Example: Status = Int32.MinValue writes Status = NULL,
                ' while Status = 3 writes 3.
                If p_credittype.Status.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_credittype.Status)
                End If
            End If
            If p_credittype.CreatedBy IsNot Nothing Then
                If p_credittype.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_credittype.CreatedBy)
                End If
            End If
            If p_credittype.CreatedOn IsNot Nothing Then
                ' Date.MinValue plays the same role for the date columns: it writes NULL, while
                ' any other date is written as given.
                If p_credittype.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_credittype.CreatedOn)
                End If
            End If
            If p_credittype.LastModifiedBy IsNot Nothing Then
                If p_credittype.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_credittype.LastModifiedBy)
                End If
            End If
            If p_credittype.LastModifiedOn IsNot Nothing Then
                If p_credittype.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_credittype.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only in the no-criteria case, matching the placeholder
            ' added to the where clause above; caller criteria must carry literal values because
            ' no parameters are bound for them.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, p_credittype.CreditTypeId)
            End If
            Try
                ' execute the command
                If transaction Is Nothing Then
                    ' The return value is the number of rows affected, so 0 here means no row
                    ' matched the key or criteria, which is distinct from the early 0 returned
                    ' when no field was set.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this method opened itself is closed; a caller's
                ' transaction keeps its connection.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region ' Update Method

#Region "Delete Overloads Method"

        ''' <summary>
        ''' Deletes a record from the p_CreditType table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal p_credittype As p_CreditType) As Int32

            ' Call Delete with transaction
            Return Delete(p_credittype, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the p_CreditType table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction) As Int32

            ' Call Delete with transaction
            Return Delete(p_credittype, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the p_CreditType table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal p_credittype As p_CreditType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            ' Call Delete with transaction
            Return Delete(p_credittype, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Deletes the records matching the criteria from the p_CreditType table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32

            ' Call Delete with transaction
            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes the records matching the criteria from the p_CreditType table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

            ' Call Delete with transaction
            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Deletes the records matching the criteria from the p_CreditType table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            ' Call Delete with transaction
            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function

#End Region ' Delete Overloads Method

#Region "Delete Method"

        ''' <summary>
        ''' Deletes records from the p_CreditType table by primary key or by criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal p_credittype As p_CreditType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            ' An empty connection string name selects the configured default database, as in the
            ' other worker methods.
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sql As StringBuilder = Nothing

            ' create a the sql string
            sql = New StringBuilder
            ' When criteria is empty, p_credittype must be non-Nothing because its CreditTypeId is
            ' read for the key parameter. The criteria overloads pass Nothing for the entity and
            ' rely on criteria being given.
            sql.AppendFormat("delete from p_CreditType")
            If [String].IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where CreditTypeId =  {0}", db.BuildParameterName("CreditTypeId"))
            Else
                ' Criteria text is appended verbatim, so it must be a complete SQL condition; for
                ' example "Status = 0" deletes every row whose Status is 0.
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' create the command object
            dbCommand = db.GetSqlStringCommand(sql.ToString())
            ' load the parameters
            If [String].IsNullOrEmpty(criteria) Then
                ' The key is bound only in the primary-key case, matching the placeholder built
                ' above.
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, p_credittype.CreditTypeId)
            End If
            Try
                ' execute the command
                If transaction Is Nothing Then
                    ' The return value is the count of deleted rows; 0 means nothing matched.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The command's connection is closed only when no transaction was given; a
                ' transaction's connection stays with the caller.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region ' Delete Method

#Region "Retrieve Overloads Method"

        ''' <summary>
        ''' Retrieves the records matching the criteria from the p_CreditType table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_CreditType)

            ' Criteria, when present, is appended verbatim after where. Example: criteria "Status
            ' = 1" gives "select * from p_CreditType where Status = 1", and empty criteria returns
            ' every row.
            Dim sql As String = "select * from p_CreditType"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            ' An empty connection string name selects the configured default database.
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' execute the command
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' close the reader
                If dataReader IsNot Nothing Then
                    ' The reader is closed in Finally, so it is closed both after a normal return
                    ' and when BuildList throws part way through.
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Retrieves all the record from the p_CreditType table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_CreditType)

            ' Empty criteria and an empty connection name mean every row from the configured
            ' default database.
            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Retrieves the records matching the criteria from the p_CreditType table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_CreditType)

            ' An empty connection name selects the configured default database.
            Return Retrieve(criteria, String.Empty)

        End Function

#End Region ' Retrieve Overloads Method

#Region "RetrieveByKey Overloads Method"

        ''' <summary>
        ''' Retrieves a record from the p_CreditType table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal credittypeid As Int32, ByVal connectionStringName As String) As p_CreditType
            ' The key is formatted into a criteria string and passed to Retrieve. Example: 7
            ' becomes "CreditTypeId = 7", giving "select * from p_CreditType where CreditTypeId =
            ' 7".
            Dim p_credittypeList As List(Of p_CreditType) = Retrieve(String.Format("CreditTypeId = {0}", credittypeid), connectionStringName)
            ' No matching row gives Nothing rather than an exception, so callers must check for
            ' Nothing.
            If p_credittypeList.Count = 0 Then
                Return Nothing
            End If
            ' Only the first row is returned if the criteria ever matches more than one.
            Return p_credittypeList(0)
        End Function

        ''' <summary>
        ''' Retrieves a record from the p_CreditType table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal credittypeid As Int32) As p_CreditType
            ' An empty name selects the configured default database.
            Return RetrieveByKey(credittypeid, [String].Empty)
        End Function
#End Region   ' RetrieveByKey Overloads Method

#Region "BuildList Method"

        ''' <summary>
        ''' Builds a list of p_CreditType objects from a Data Reader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CreditType)

            ' Each row read becomes a new p_CreditType, in the order the reader returns the rows;
            ' an empty result gives an empty list, not Nothing.
            Dim p_credittypeList As New List(Of p_CreditType)
            Dim p_credittype As p_CreditType
            While dataReader.Read()
                p_credittype = New p_CreditType
                ' Columns are read by name, and a NULL column leaves its property at whatever the
                ' parameterless constructor set. Every listed column must be present in the
                ' result, as it is with the select * query that Retrieve uses.
                If Not IsDBNull(dataReader("CreditTypeId")) Then p_credittype.CreditTypeId = CInt(dataReader("CreditTypeId"))
                If Not IsDBNull(dataReader("Code")) Then p_credittype.Code = CStr(dataReader("Code"))
                If Not IsDBNull(dataReader("Name")) Then p_credittype.Name = CStr(dataReader("Name"))
                If Not IsDBNull(dataReader("Remarks")) Then p_credittype.Remarks = CStr(dataReader("Remarks"))
                If Not IsDBNull(dataReader("Status")) Then p_credittype.Status = CInt(dataReader("Status"))
                If Not IsDBNull(dataReader("CreatedBy")) Then p_credittype.CreatedBy = CInt(dataReader("CreatedBy"))
                ' CDate and CInt convert the provider's values to the property types, so a
                ' database column whose type cannot be converted fails here rather than at the
                ' query.
                If Not IsDBNull(dataReader("CreatedOn")) Then p_credittype.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then p_credittype.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then p_credittype.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                p_credittypeList.Add(p_credittype)
            End While
            Return p_credittypeList

        End Function

#End Region ' BuildList Method

#Region "List To DataTable Convertion"

        ''' <summary>
        ''' Convert DataTable To List Collection.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CreditType)

            ' Rows are mapped by reflection: every public property of p_CreditType is looked up as
            ' a column of the same name, so the table must contain a column for each property.
            Dim p_credittypeList As List(Of p_CreditType)
            Dim p_credittype As p_CreditType
            Dim dr As DataRow
            Dim properties() As Reflection.PropertyInfo
            Dim i As Integer
            ' An empty table returns Nothing rather than an empty list, which differs from
            ' BuildList; callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            p_credittypeList = New List(Of p_CreditType)
            p_credittype = New p_CreditType
            ' The property list is read once from a throwaway instance and reused for every row.
            properties = p_credittype.GetType.GetProperties()
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                p_credittype = New p_CreditType
                For Each info As Reflection.PropertyInfo In properties
                    ' A DBNull cell sets the property to Nothing; any other cell value is assigned
                    ' as is, so the column's type must be assignable to the property type.
                    If Not dr(info.Name) Is DBNull.Value Then
                        info.SetValue(p_credittype, dr(info.Name), Nothing)
                    Else
                        info.SetValue(p_credittype, Nothing, Nothing)
                    End If
                Next
                p_credittypeList.Add(p_credittype)
            Next
            p_credittype = Nothing
            properties = Nothing
            Return p_credittypeList

        End Function

        ''' <summary>
        ''' Convert List To  DataTable.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_credittypeList As List(Of p_CreditType)) As DataTable

            ' This method converts in the other direction from ToListOfObjects: one column per
            ' public property and one row per list item.
            Dim dr As DataRow
            Dim dt As DataTable
            Dim i As Integer
            Dim p_credittype As p_CreditType
            Dim properties() As Reflection.PropertyInfo
            ' An empty list returns Nothing rather than an empty table.
            If p_credittypeList.Count = 0 Then
                Return Nothing
            End If
            ' Columns come from the runtime type of the first element, so every item in the list
            ' is expected to expose the same properties.
            properties = p_credittypeList(0).GetType.GetProperties()
            dt = New DataTable()
            ' ... create the columns
            For i = 0 To properties.Length - 1
                Dim info As Reflection.PropertyInfo = properties(i)
                ' DataColumn does not accept Nullable(Of T), so the inner type is taken from the
                ' type's name. Example: "System.Nullable`1[System.Int32]" is cut from "[" to give
                ' "[System.Int32]", then the brackets are stripped to give "System.Int32".
                ' Type.GetType, called without throwing and ignoring case, then resolves it.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, System.Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next
            ' ...  create the rows
            For i = 0 To p_credittypeList.Count - 1
                p_credittype = p_credittypeList(i)
                dr = dt.NewRow()
                For Each info As Reflection.PropertyInfo In properties
                    ' A property value of Nothing, whether a Nothing string or a Nullable without
                    ' a value, is written as DBNull.Value so the cell reads as NULL.
                    If info.GetValue(p_credittype, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(p_credittype, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt

        End Function

#End Region ' List To DataTable Convertion

    End Class 'p_credittypeDalc

End Namespace
