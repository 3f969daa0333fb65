Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods for the k_NomineeOperator table: insert, update, delete and
    ''' select, plus conversions between a list of entities and a DataTable. Every public overload
    ''' fills in defaults and forwards to one worker per operation. In each worker an empty or
    ''' Nothing connection string name falls back to ConfigManager.ConnectionStringName. A Nothing
    ''' transaction means the command runs on a connection the worker owns and closes itself.
    ''' </summary>
    Public Class k_NomineeOperatorDalc

        #Region "Insert Methods"
        ''' <summary>
        ''' Uses the default connection and no transaction, and discards the generated key in a
        ''' throwaway local so the worker still has a ByRef target.
        ''' </summary>
        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator)
            Dim tmp As Integer = 0
            Insert(k_nomineeoperator, Nothing, String.Empty, tmp)
        End Sub

        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByVal connectionStringName As String)
            Dim tmp As Integer = 0
            Insert(k_nomineeoperator, Nothing, connectionStringName, tmp)
        End Sub

        ''' <summary>
        ''' Returns the new row's key through the ByRef argument; the same variable is passed
        ''' straight to the worker, which assigns it after the insert succeeds.
        ''' </summary>
        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByRef NomineeOperatorId As Integer)
            Insert(k_nomineeoperator, Nothing, String.Empty, NomineeOperatorId)
        End Sub

        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByVal connectionStringName As String, ByRef NomineeOperatorId As Integer)
            Insert(k_nomineeoperator, Nothing, connectionStringName, NomineeOperatorId)
        End Sub

        ''' <summary>
        ''' The database is still chosen from ConfigManager here; only execution moves onto the
        ''' caller's transaction, and committing or rolling it back is left to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction, ByRef NomineeOperatorId As Integer)
            Insert(k_nomineeoperator, transaction, String.Empty, NomineeOperatorId)
        End Sub

        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim tmp As Integer = 0
            Insert(k_nomineeoperator, transaction, connectionStringName, tmp)
        End Sub

        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction)
            Dim tmp As Integer = 0
            Insert(k_nomineeoperator, transaction, String.Empty, tmp)
        End Sub

        ''' <summary>
        ''' Builds one parameterized INSERT covering every column except NomineeOperatorId and runs
        ''' it with ExecuteScalar. The scalar returned is the identity value generated for the new
        ''' row, converted to Integer and written to NomineeOperatorId. If the statement or the
        ''' conversion throws, NomineeOperatorId keeps the value the caller passed in.
        ''' </summary>
        Public Shared Sub Insert(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef NomineeOperatorId As Integer)
            Dim db As Database
            ' String.IsNullOrEmpty covers both Nothing and "", so either one selects the
            ' configured default connection.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlQuery As New StringBuilder()
            sqlQuery.Append("insert into k_NomineeOperator(")
            ' SQL pairs this column list with the placeholder list below by position, so a column
            ' added or moved here must be added or moved there in the same place.
            sqlQuery.Append("[LockerIssueId], [NomineeName], [Address], [age], [RelationId], [Type], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example
            ' "@LockerIssueId" on SQL Server, so the same name is used again when the value is
            ' bound.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("LockerIssueId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("NomineeName"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("age"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("RelationId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Type"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' Running scope_identity() in the same batch returns the identity created by this
            ' INSERT. For example, a row given key 42 makes ExecuteScalar return 42 as a numeric
            ' value, and CType turns it into the Integer 42.
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' A single Object is reused for each column; every block below assigns it before its
            ' AddInParameter call, so no value carries over from the column before.
            Dim param As Object
            ' A property that is Nothing is sent as DBNull.Value, so the column is stored as NULL
            ' rather than omitted. Integer properties get no sentinel in Insert: Int32.MinValue is
            ' inserted as an ordinary value, unlike in Update.
            If k_nomineeoperator.LockerIssueId IsNot Nothing Then
                param = k_nomineeoperator.LockerIssueId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LockerIssueId"), DbType.Int32, param)
            If k_nomineeoperator.NomineeName IsNot Nothing Then
                param = k_nomineeoperator.NomineeName
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("NomineeName"), DbType.String, param)
            If k_nomineeoperator.Address IsNot Nothing Then
                param = k_nomineeoperator.Address
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, param)
            If k_nomineeoperator.age IsNot Nothing Then
                param = k_nomineeoperator.age
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("age"), DbType.Int32, param)
            If k_nomineeoperator.RelationId IsNot Nothing Then
                param = k_nomineeoperator.RelationId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RelationId"), DbType.Int32, param)
            If k_nomineeoperator.Type IsNot Nothing Then
                param = k_nomineeoperator.Type
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.String, param)
            If k_nomineeoperator.CreatedBy IsNot Nothing Then
                param = k_nomineeoperator.CreatedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)
            ' Dates treat DateTime.MinValue like Nothing, so an unset date (0001-01-01 00:00) is
            ' stored as NULL instead of being sent as that value. AndAlso keeps .Value from being
            ' read when the property is Nothing.
            If k_nomineeoperator.CreatedOn IsNot Nothing AndAlso k_nomineeoperator.CreatedOn.Value <> DateTime.MinValue Then
                param = k_nomineeoperator.CreatedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)
            If k_nomineeoperator.LastModifyBy IsNot Nothing Then
                param = k_nomineeoperator.LastModifyBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, param)
            If k_nomineeoperator.LastModifiedOn IsNot Nothing AndAlso k_nomineeoperator.LastModifiedOn.Value <> DateTime.MinValue Then
                param = k_nomineeoperator.LastModifiedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

            ' With no transaction, the library opens a connection for this one call; with a
            ' transaction, the command runs on the transaction's connection.
            Try
                If transaction Is Nothing Then
                    NomineeOperatorId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    NomineeOperatorId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes the connection only when this method owns it. With a transaction the
                ' connection belongs to the caller and must stay open for later commands and the
                ' commit. Connection can be Nothing when the library never attached one to the
                ' command.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        #End Region

        #Region "Update Methods"

        ''' <summary>
        ''' With no criteria the worker matches the single row whose NomineeOperatorId equals the
        ''' entity's key.
        ''' </summary>
        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator) As Integer
            Dim result As Integer = Update(k_nomineeoperator, Nothing, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim result As Integer = Update(k_nomineeoperator, Nothing, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(k_nomineeoperator, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' These overloads replace the key match with caller-supplied WHERE text, so one call can
        ''' change any number of rows, and the entity's NomineeOperatorId is not used.
        ''' </summary>
        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator, ByVal criteria As String) As Integer
            Dim result As Integer = Update(k_nomineeoperator, criteria, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(k_nomineeoperator, criteria, Nothing, connectionStringName)
            Return result
        End Function

        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim result As Integer = Update(k_nomineeoperator, criteria, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal k_nomineeoperator As k_NomineeOperator, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlQuery As New StringBuilder()
            If k_nomineeoperator.LockerIssueId IsNot Nothing Then
                ' A separator goes in only once some assignment is already present, so the list
                ' never starts with a comma, wherever the first non-Nothing property falls.
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LockerIssueId = {0}", db.BuildParameterName("LockerIssueId"))
            End If
            If k_nomineeoperator.NomineeName IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("NomineeName = {0}", db.BuildParameterName("NomineeName"))
            End If
            If k_nomineeoperator.Address IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Address = {0}", db.BuildParameterName("Address"))
            End If
            If k_nomineeoperator.age IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("age = {0}", db.BuildParameterName("age"))
            End If
            If k_nomineeoperator.RelationId IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("RelationId = {0}", db.BuildParameterName("RelationId"))
            End If
            If k_nomineeoperator.Type IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
            End If
            If k_nomineeoperator.CreatedBy IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If k_nomineeoperator.CreatedOn IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If k_nomineeoperator.LastModifyBy IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If k_nomineeoperator.LastModifiedOn IsNot Nothing Then
                If Not (String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When every property is Nothing there is nothing to set, so no statement is sent and
            ' 0 is returned as if no row changed.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Criteria text is appended verbatim after "where". No parameters are bound for it, so
            ' any values it compares against must be written into the text itself.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  NomineeOperatorId = {0}", db.BuildParameterName("NomineeOperatorId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix goes in only now, so the emptiness check above sees only
            ' the SET assignments.
            sqlQuery.Insert(0, "update k_NomineeOperator set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Each binding block uses the same Is Nothing test as its SET clause above. Every
            ' placeholder in the statement then has exactly one parameter, and no parameter is
            ' added without a placeholder; the two groups must change together.
            If k_nomineeoperator.LockerIssueId IsNot Nothing Then
                ' Int32.MinValue is the sentinel for "set this column to NULL"; any other value is
                ' written as is.
                If k_nomineeoperator.LockerIssueId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LockerIssueId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LockerIssueId"), DbType.Int32, k_nomineeoperator.LockerIssueId)
                End If
            End If
            ' A string is bound whenever it is not Nothing, so an empty string is written as an
            ' empty string, not as NULL.
            If k_nomineeoperator.NomineeName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NomineeName"), DbType.String, k_nomineeoperator.NomineeName)
            End If
            If k_nomineeoperator.Address IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, k_nomineeoperator.Address)
            End If
            If k_nomineeoperator.age IsNot Nothing Then
                If k_nomineeoperator.age = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("age"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("age"), DbType.Int32, k_nomineeoperator.age)
                End If
            End If
            If k_nomineeoperator.RelationId IsNot Nothing Then
                If k_nomineeoperator.RelationId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RelationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RelationId"), DbType.Int32, k_nomineeoperator.RelationId)
                End If
            End If
            If k_nomineeoperator.Type IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.String, k_nomineeoperator.Type)
            End If
            If k_nomineeoperator.CreatedBy IsNot Nothing Then
                If k_nomineeoperator.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, k_nomineeoperator.CreatedBy)
                End If
            End If
            If k_nomineeoperator.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue is the date sentinel for NULL, matching what Insert does with
                ' unset dates.
                If k_nomineeoperator.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, k_nomineeoperator.CreatedOn)
                End If
            End If
            If k_nomineeoperator.LastModifyBy IsNot Nothing Then
                If k_nomineeoperator.LastModifyBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, k_nomineeoperator.LastModifyBy)
                End If
            End If
            If k_nomineeoperator.LastModifiedOn IsNot Nothing Then
                If k_nomineeoperator.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_nomineeoperator.LastModifiedOn)
                End If
            End If
            ' The key is bound only when the WHERE clause uses the key placeholder; with custom
            ' criteria there is no such placeholder to fill.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NomineeOperatorId"), DbType.Int32, k_nomineeoperator.NomineeOperatorId)
            End If
            ' ExecuteNonQuery reports rows affected, so 0 means the key or criteria matched no
            ' row; a value above 1 can only come from custom criteria.
            Dim result As Integer
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(dbCommand)
                Else
                    result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The same ownership rule as Insert: only a connection opened for this call is
                ' closed here.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return result
        End Function

        #End Region

        #Region "Delete Methods"

        ''' <summary>
        ''' Deletes the one row whose NomineeOperatorId equals the entity's key; no other property
        ''' of the entity is read.
        ''' </summary>
        Public Shared Function Delete(ByVal k_nomineeoperator As k_NomineeOperator) As Integer
            Dim result As Integer = Delete(k_nomineeoperator, Nothing, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim result As Integer = Delete(k_nomineeoperator, Nothing, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal k_nomineeoperator As k_NomineeOperator, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(k_nomineeoperator, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' These overloads pass Nothing as the entity. With empty criteria the worker falls back to
        ''' the key match and reads NomineeOperatorId from Nothing, which throws before any DELETE
        ''' is sent, so an empty criteria never deletes the whole table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Builds "delete from k_NomineeOperator where ..." using either the bound key or the
        ''' verbatim criteria, and returns the number of rows removed. The entity is read only when
        ''' criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal k_nomineeoperator As k_NomineeOperator, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from k_NomineeOperator")

            ' Either branch adds a WHERE clause; there is no path that sends an unconditional
            ' delete.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where NomineeOperatorId =  {0}", db.BuildParameterName("NomineeOperatorId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' The key parameter is added under the same condition that put its placeholder into
            ' the statement.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NomineeOperatorId"), DbType.Int32, k_nomineeoperator.NomineeOperatorId)
            End If

            Dim result As Integer
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(dbCommand)
                Else
                    result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes only a connection this call opened; a caller's transaction keeps its
                ' connection.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return result
        End Function

        #End Region

        #Region "Retrieve Methods"

        ''' <summary>
        ''' Selects every column, adding criteria verbatim as the WHERE clause; empty or Nothing
        ''' criteria returns the whole table. Rows are mapped by BuildList while the reader is open,
        ''' and the Finally block closes the reader even when mapping throws partway through.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of k_NomineeOperator)
            Dim sqlQuery As String = "select * from k_NomineeOperator"
            If Not (String.IsNullOrEmpty(criteria)) Then
                sqlQuery += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' ExecuteReader returns an IDataReader; the cast to DbDataReader is needed because
                ' BuildList and the IsClosed check take that type.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not (dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Empty criteria and empty connection name: every row, read from the default database.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of k_NomineeOperator)
            Dim result As List(Of k_NomineeOperator) = Retrieve(String.Empty, String.Empty)
            Return result
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of k_NomineeOperator)
            Dim result As List(Of k_NomineeOperator) = Retrieve(criteria, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Formats the key into criteria as a literal, so 17 becomes "select * from
        ''' k_NomineeOperator where NomineeOperatorId = 17". Returns the first row, or Nothing when
        ''' no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal nomineeoperatorid As Integer, ByVal connectionStringName As String) As k_NomineeOperator
            Dim data As List(Of k_NomineeOperator) = Retrieve(String.Format("NomineeOperatorId = {0}", nomineeoperatorid), connectionStringName)
            If data.Count = 0 Then
                Return Nothing
            Else
                Return data(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal nomineeoperatorid As Integer) As k_NomineeOperator
            Dim result As k_NomineeOperator = RetrieveByKey(nomineeoperatorid, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Copies each row into a new k_NomineeOperator, reading columns by name. A NULL column
        ''' leaves its property unassigned, so it keeps whatever value a fresh k_NomineeOperator
        ''' starts with. Every column named here must be in the result set; "select *" in Retrieve
        ''' supplies them.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of k_NomineeOperator)
            Dim result As List(Of k_NomineeOperator) = New List(Of k_NomineeOperator)()
            Dim k_nomineeoperator As k_NomineeOperator
            ' Read advances one row per pass and returns False at the end, so an empty result
            ' gives an empty list, never Nothing.
            While (dataReader.Read())
                k_nomineeoperator = New k_NomineeOperator()
                If Not (IsDBNull(dataReader("NomineeOperatorId"))) Then
                    ' CType expects the column's stored type to convert to Integer, String or
                    ' DateTime as written; a column of another type fails at this point for that
                    ' row.
                    k_nomineeoperator.NomineeOperatorId = CType(dataReader("NomineeOperatorId"), Integer)
                End If
                If Not (IsDBNull(dataReader("LockerIssueId"))) Then
                    k_nomineeoperator.LockerIssueId = CType(dataReader("LockerIssueId"), Integer)
                End If
                If Not (IsDBNull(dataReader("NomineeName"))) Then
                    k_nomineeoperator.NomineeName = CType(dataReader("NomineeName"), String)
                End If
                If Not (IsDBNull(dataReader("Address"))) Then
                    k_nomineeoperator.Address = CType(dataReader("Address"), String)
                End If
                If Not (IsDBNull(dataReader("age"))) Then
                    k_nomineeoperator.age = CType(dataReader("age"), Integer)
                End If
                If Not (IsDBNull(dataReader("RelationId"))) Then
                    k_nomineeoperator.RelationId = CType(dataReader("RelationId"), Integer)
                End If
                If Not (IsDBNull(dataReader("Type"))) Then
                    k_nomineeoperator.Type = CType(dataReader("Type"), String)
                End If
                If Not (IsDBNull(dataReader("CreatedBy"))) Then
                    k_nomineeoperator.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not (IsDBNull(dataReader("CreatedOn"))) Then
                    k_nomineeoperator.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not (IsDBNull(dataReader("LastModifyBy"))) Then
                    k_nomineeoperator.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
                End If
                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                    k_nomineeoperator.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                result.Add(k_nomineeoperator)
            End While
            Return result
        End Function

        #End Region

        #Region "General Methods"

        #Region "ToListOfObjects Method"

        ''' <summary>
        ''' This method converts a DataTable to a List<k_NomineeOperator>
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of k_NomineeOperator)
            ' An empty table returns Nothing rather than an empty list, unlike BuildList; callers
            ' must check for both. Each public property of k_NomineeOperator needs a column of the
            ' same name in the table, and each value is assigned by reflection, so a column's type
            ' must be assignable to its property's type.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim k_nomineeoperatorList As New List(Of k_NomineeOperator)()
                ' This first instance is used only to read the property list once; a new instance
                ' replaces it for each row.
                Dim k_nomineeoperator As New k_NomineeOperator()
                Dim dr As DataRow
                Dim pArray As PropertyInfo() = k_nomineeoperator.GetType().GetProperties()
                For Each dr In dt.Rows
                    k_nomineeoperator = New k_NomineeOperator()
                    For Each pinfo As PropertyInfo In pArray
                        If dr(pinfo.Name) Is DBNull.Value Then
                            ' DBNull becomes Nothing, which leaves a nullable property with no
                            ' value and gives a string property Nothing.
                            pinfo.SetValue(k_nomineeoperator, Nothing, Nothing)
                        Else
                            pinfo.SetValue(k_nomineeoperator, dr(pinfo.Name), Nothing)
                        End If
                    Next
                    k_nomineeoperatorList.Add(k_nomineeoperator)
                Next
                k_nomineeoperator = Nothing
                pArray = Nothing
                Return k_nomineeoperatorList
            End If
        End Function

        #End Region

        #Region "ToDataTable Method"

        ''' <summary>
        ''' This method converts a List<k_NomineeOperator> to a DataTable
        ''' </summary>
        Public Shared Function ToDataTable(ByVal k_nomineeoperatorList As List(Of k_NomineeOperator)) As DataTable
            ' An empty list returns Nothing. Otherwise columns come from the public properties of
            ' the first item's runtime type, and each item is written as one row in list order.
            If k_nomineeoperatorList.Count = 0 Then
                Return Nothing
            Else
                Dim pArray As PropertyInfo() = k_nomineeoperatorList(0).GetType().GetProperties()
                Dim dt As New DataTable()
                Dim i As Integer = 0
                While i < pArray.Length
                    Dim pinfo As PropertyInfo = pArray(i)
                    ' DataColumn does not accept Nullable types, so for a generic property the
                    ' type argument is parsed out of the type name. For example,
                    ' "System.Nullable`1[System.Int32]" is cut from "[" to "[System.Int32]", its
                    ' brackets are stripped to give "System.Int32", and Type.GetType resolves that
                    ' without throwing and ignoring case.
                    If pinfo.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pinfo.Name, Type.GetType(pinfo.PropertyType.ToString().Substring(pinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
                    End If

                    i += 1
                End While
                Dim dr As DataRow
                Dim k_nomineeoperator As k_NomineeOperator
                i = 0
                While i < k_nomineeoperatorList.Count
                    k_nomineeoperator = k_nomineeoperatorList(i)
                    dr = dt.NewRow()
                    For Each pinfo As PropertyInfo In pArray
                        ' A property that is Nothing is stored as DBNull.Value, since a DataRow
                        ' cell cannot hold Nothing for a typed column.
                        If pinfo.GetValue(k_nomineeoperator, Nothing) Is Nothing Then
                            dr(pinfo.Name) = DBNull.Value
                        Else
                            dr(pinfo.Name) = pinfo.GetValue(k_nomineeoperator, Nothing)
                        End If
                    Next
                    ' The row joins the table only after all its cells are filled, so the table
                    ' never holds a partly populated row.
                    dt.Rows.Add(dr)
                    i += 1
                End While
                dr = Nothing
                pArray = Nothing
                Return dt
            End If
        End Function

        #End Region

        #End Region

    End Class
End Namespace
