Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods for the i_BudgetCategoryAccountHeadMapping table, each built from
    ''' a SQL text command. Every public overload forwards to one full method per operation. An
    ''' empty connection string name selects the default from ConfigManager. A Nothing transaction
    ''' means the method runs on its own connection and closes it afterwards. A supplied transaction
    ''' leaves the connection open for the caller to commit or roll back.
    ''' </summary>
    Public Class i_BudgetCategoryAccountHeadMappingDalc
        ''' <summary>
        ''' Inserts the row on the default connection without a transaction and throws away the
        ''' generated identity.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping)
            Dim BudgetCategoryAccountHeadMappingId As Integer = 0
            ' The local id is passed ByRef only to satisfy the full overload; the caller never
            ' sees the value written into it.
            Insert(i_budgetcategoryaccountheadmapping, Nothing, String.Empty, BudgetCategoryAccountHeadMappingId)
        End Sub

        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal connectionStringName As String)
            Dim BudgetCategoryAccountHeadMappingId As Integer = 0
            Insert(i_budgetcategoryaccountheadmapping, Nothing, connectionStringName, BudgetCategoryAccountHeadMappingId)
        End Sub

        ''' <summary>
        ''' Use this overload or another ByRef one when the caller needs the new identity value
        ''' written back.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByRef BudgetCategoryAccountHeadMappingId As Integer)
            Insert(i_budgetcategoryaccountheadmapping, Nothing, String.Empty, BudgetCategoryAccountHeadMappingId)
        End Sub

        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal connectionStringName As String, ByRef BudgetCategoryAccountHeadMappingId As Integer)
            Insert(i_budgetcategoryaccountheadmapping, Nothing, connectionStringName, BudgetCategoryAccountHeadMappingId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction; the connection stays open because the Finally
        ''' block closes it only when no transaction is given.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction, ByRef BudgetCategoryAccountHeadMappingId As Integer)
            Insert(i_budgetcategoryaccountheadmapping, transaction, String.Empty, BudgetCategoryAccountHeadMappingId)
        End Sub

        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim BudgetCategoryAccountHeadMappingId As Integer = 0
            Insert(i_budgetcategoryaccountheadmapping, transaction, connectionStringName, BudgetCategoryAccountHeadMappingId)
        End Sub

        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction)
            Dim BudgetCategoryAccountHeadMappingId As Integer = 0
            Insert(i_budgetcategoryaccountheadmapping, transaction, String.Empty, BudgetCategoryAccountHeadMappingId)
        End Sub

        ''' <summary>
        ''' Builds a parameterised INSERT for all seven data columns and runs it with a trailing
        ''' scope_identity select in the same batch. ExecuteScalar therefore returns the new
        ''' identity column value, which is converted with CInt and written to the ByRef id. The
        ''' identity column itself is never inserted.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BudgetCategoryAccountHeadMappingId As Integer)
            Dim db As Database

            ' Null or empty both fall back to the configured default connection string name, so
            ' passing String.Empty is the normal "use default" signal for every overload.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim paramValue As Object
            Dim sqlcmd As StringBuilder = New StringBuilder()
            sqlcmd.Append("insert into i_BudgetCategoryAccountHeadMapping(")
            ' The column list order must match the order of the parameter placeholders appended
            ' below, because values are bound by position in the VALUES list.
            sqlcmd.Append("[BudgetCategoryid], [AccountHeadId], [NoteNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlcmd.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so the same name is used in
            ' the SQL text and in AddInParameter below, and the two must stay identical.
            sqlcmd.AppendFormat("{0}", db.BuildParameterName("BudgetCategoryid"))
            sqlcmd.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
            sqlcmd.AppendFormat(", {0}", db.BuildParameterName("NoteNo"))
            sqlcmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlcmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlcmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlcmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlcmd.Append(")")
            ' The select runs after the insert in the same batch. scope_identity returns the
            ' identity produced in that scope, so an identity generated by a trigger on the table
            ' is not returned here.
            sqlcmd.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlcmd.ToString())
            ' A nullable field without a value is stored as SQL NULL. Each column gets a parameter
            ' whether or not it has a value, so all seven placeholders are always bound.
            If i_budgetcategoryaccountheadmapping.BudgetCategoryid.HasValue Then
                paramValue = i_budgetcategoryaccountheadmapping.BudgetCategoryid
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryid"), DbType.Int32, paramValue)
            If i_budgetcategoryaccountheadmapping.AccountHeadId.HasValue Then
                paramValue = i_budgetcategoryaccountheadmapping.AccountHeadId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)
            If i_budgetcategoryaccountheadmapping.NoteNo.HasValue Then
                paramValue = i_budgetcategoryaccountheadmapping.NoteNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("NoteNo"), DbType.Int32, paramValue)
            If i_budgetcategoryaccountheadmapping.CreatedBy.HasValue Then
                paramValue = i_budgetcategoryaccountheadmapping.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            ' A CreatedOn equal to DateTime.MinValue is also written as NULL, so a
            ' default-initialised date never reaches the database. The integer fields get no such
            ' check on insert, so Integer.MinValue is stored as a number here.
            If i_budgetcategoryaccountheadmapping.CreatedOn.HasValue AndAlso i_budgetcategoryaccountheadmapping.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = i_budgetcategoryaccountheadmapping.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If i_budgetcategoryaccountheadmapping.LastModifiedBy.HasValue Then
                paramValue = i_budgetcategoryaccountheadmapping.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            ' Same rule as CreatedOn: no value or DateTime.MinValue both become NULL.
            If i_budgetcategoryaccountheadmapping.LastModifiedOn.HasValue AndAlso i_budgetcategoryaccountheadmapping.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = i_budgetcategoryaccountheadmapping.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
            Try

                If transaction Is Nothing Then
                    ' With no transaction, the Database object opens its own connection for this
                    ' call. CInt converts the decimal that scope_identity yields.
                    BudgetCategoryAccountHeadMappingId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction, the command runs on the transaction's connection, so the
                    ' insert is only durable once the caller commits.
                    BudgetCategoryAccountHeadMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As System.Exception
                Throw ex
            Finally
                ' Only the non-transactional path closes the connection, which leaves ownership of
                ' a transaction's connection with the caller.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub


        ''' <summary>
        ''' Updates by primary key, using the object's BudgetCategoryAccountHeadMappingId, on the
        ''' default connection.
        ''' </summary>
        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping) As Integer
            Return Update(i_budgetcategoryaccountheadmapping, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
            Return Update(i_budgetcategoryaccountheadmapping, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(i_budgetcategoryaccountheadmapping, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' With criteria, the text is used verbatim as the WHERE clause in place of the primary-key
        ''' match. Every matching row gets the same SET values.
        ''' </summary>
        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal criteria As String) As Integer
            Return Update(i_budgetcategoryaccountheadmapping, criteria, Nothing, String.Empty)
        End Function


        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(i_budgetcategoryaccountheadmapping, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(i_budgetcategoryaccountheadmapping, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a partial UPDATE whose SET list contains only the nullable fields that have a
        ''' value, so fields left as Nothing keep their stored values. Integer.MinValue or
        ''' DateTime.MinValue in a field writes NULL to that column. Returns the affected row count,
        ''' or 0 without contacting the database when no field has a value. Example: with only
        ''' AccountHeadId = 5 set and no criteria, the SQL is "update
        ''' i_BudgetCategoryAccountHeadMapping set AccountHeadId = &lt;param&gt; where
        ''' BudgetCategoryAccountHeadMappingId = &lt;param&gt;", and one row changes if the key
        ''' exists.
        ''' </summary>
        Public Shared Function Update(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCmd As StringBuilder = New StringBuilder()
            If i_budgetcategoryaccountheadmapping.BudgetCategoryid.HasValue Then
                ' The comma goes in only when an earlier clause has already been written, so the
                ' SET list never starts with a separator whichever fields are present.
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("BudgetCategoryid = {0}", db.BuildParameterName("BudgetCategoryid"))
            End If
            If i_budgetcategoryaccountheadmapping.AccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If i_budgetcategoryaccountheadmapping.NoteNo.HasValue Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("NoteNo = {0}", db.BuildParameterName("NoteNo"))
            End If
            If i_budgetcategoryaccountheadmapping.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, HasValue alone decides inclusion here. A DateTime.MinValue value is
            ' still included and is turned into NULL when the parameter is bound below.
            If i_budgetcategoryaccountheadmapping.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If i_budgetcategoryaccountheadmapping.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If i_budgetcategoryaccountheadmapping.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' An object with every field Nothing produces no SET clause. Returning 0 here avoids
            ' running a malformed UPDATE statement.
            If sqlCmd.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' The key parameter is referenced only in this branch, which is why it is bound
                ' only when criteria is empty.
                sqlCmd.AppendFormat("  where  BudgetCategoryAccountHeadMappingId = {0}", db.BuildParameterName("BudgetCategoryAccountHeadMappingId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If
            ' The UPDATE prefix is inserted last because the SET clause had to be built first to
            ' learn whether it was empty.
            sqlCmd.Insert(0, "update i_BudgetCategoryAccountHeadMapping set ")
            dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())
            ' Parameters are added under the same conditions that put each placeholder in the SQL,
            ' so every placeholder in the text has exactly one bound value.
            If i_budgetcategoryaccountheadmapping.BudgetCategoryid.HasValue Then
                ' Integer.MinValue is the marker for "set this column to NULL", since a nullable
                ' without a value means "leave the column unchanged" in this method.
                If i_budgetcategoryaccountheadmapping.BudgetCategoryid.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryid"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryid"), DbType.Int32, i_budgetcategoryaccountheadmapping.BudgetCategoryid)
                End If
            End If
            If i_budgetcategoryaccountheadmapping.AccountHeadId.HasValue Then
                If i_budgetcategoryaccountheadmapping.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, i_budgetcategoryaccountheadmapping.AccountHeadId)
                End If
            End If
            If i_budgetcategoryaccountheadmapping.NoteNo.HasValue Then
                If i_budgetcategoryaccountheadmapping.NoteNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoteNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoteNo"), DbType.Int32, i_budgetcategoryaccountheadmapping.NoteNo)
                End If
            End If
            If i_budgetcategoryaccountheadmapping.CreatedBy.HasValue Then
                If i_budgetcategoryaccountheadmapping.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_budgetcategoryaccountheadmapping.CreatedBy)
                End If
            End If
            If i_budgetcategoryaccountheadmapping.CreatedOn.HasValue Then
                If i_budgetcategoryaccountheadmapping.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_budgetcategoryaccountheadmapping.CreatedOn)
                End If
            End If
            If i_budgetcategoryaccountheadmapping.LastModifiedBy.HasValue Then
                If i_budgetcategoryaccountheadmapping.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_budgetcategoryaccountheadmapping.LastModifiedBy)
                End If
            End If
            If i_budgetcategoryaccountheadmapping.LastModifiedOn.HasValue Then
                If i_budgetcategoryaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_budgetcategoryaccountheadmapping.LastModifiedOn)
                End If
            End If
            ' Without criteria, the row is matched on the object's key value. A key that matches
            ' no row gives a return of 0, not an error.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryAccountHeadMappingId"), DbType.Int32, i_budgetcategoryaccountheadmapping.BudgetCategoryAccountHeadMappingId)
            End If
            Try

                If transaction Is Nothing Then
                    ' The row count from ExecuteNonQuery is returned directly. With criteria, it
                    ' can be greater than 1.
                    Dim rowsAffected As Integer = db.ExecuteNonQuery(dbCommand)
                    Return rowsAffected
                Else
                    Dim rowsAffected As Integer = db.ExecuteNonQuery(dbCommand, transaction)
                    Return rowsAffected
                End If
            Catch ex As System.Exception
                Throw ex
            Finally
                ' Same connection ownership rule as Insert: close only what this method opened.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes the single row whose key matches the object's
        ''' BudgetCategoryAccountHeadMappingId.
        ''' </summary>
        Public Shared Function Delete(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping) As Integer
            Return Delete(i_budgetcategoryaccountheadmapping, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
            Return Delete(i_budgetcategoryaccountheadmapping, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(i_budgetcategoryaccountheadmapping, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria overloads pass Nothing for the object, so they rely on criteria being
        ''' non-empty. An empty criteria sends them down the key path, which reads the key from that
        ''' Nothing object.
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
        ''' Issues a DELETE filtered either by the object's primary key or by the caller's criteria
        ''' text. Returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCmd As StringBuilder = New StringBuilder()
            sqlCmd.AppendFormat("delete from i_BudgetCategoryAccountHeadMapping")
            ' Empty criteria selects the key-based WHERE with a bound parameter. Otherwise the
            ' criteria string is appended as written.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat(" where BudgetCategoryAccountHeadMappingId =  {0}", db.BuildParameterName("BudgetCategoryAccountHeadMappingId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())
            ' The key parameter is bound under the same condition that placed its placeholder in
            ' the SQL.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryAccountHeadMappingId"), DbType.Int32, i_budgetcategoryaccountheadmapping.BudgetCategoryAccountHeadMappingId)
            End If
            Try

                If transaction Is Nothing Then
                    Dim rowsAffected As Integer = db.ExecuteNonQuery(dbCommand)
                    Return rowsAffected
                Else
                    Dim rowsAffected As Integer = db.ExecuteNonQuery(dbCommand, transaction)
                    Return rowsAffected
                End If
            Catch ex As System.Exception
                Throw ex
            Finally
                ' The connection is closed only on the non-transactional path, matching Insert and
                ' Update.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Reads rows with "select *" and an optional WHERE built by appending criteria directly to
        ''' the text, then maps them through BuildList. An empty criteria returns every row in the
        ''' table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_BudgetCategoryAccountHeadMapping)
            Dim sqlCmd As String = "select * from i_BudgetCategoryAccountHeadMapping"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCmd += (" where " & criteria)
            End If
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim reader As DbDataReader = Nothing
            Try

                ' BuildList reads the reader to the end inside the Try, so the list is complete
                ' before the Finally block closes the reader.
                reader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
                Return BuildList(reader)
            Catch ex As System.Exception
                Throw ex
            Finally
                ' The reader stays Nothing if ExecuteReader throws, so the check avoids closing a
                ' reader that was never created.
                If Not (reader Is Nothing) AndAlso Not (reader.IsClosed) Then
                    reader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of i_BudgetCategoryAccountHeadMapping)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_BudgetCategoryAccountHeadMapping)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Looks up one row by key and returns Nothing when no row matches. The integer is
        ''' formatted straight into the criteria, e.g. 42 becomes
        ''' "BudgetCategoryAccountHeadMappingId = 42". If more than one row were returned, only the
        ''' first is used.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal budgetcategoryaccountheadmappingid As Integer, ByVal connectionStringName As String) As i_BudgetCategoryAccountHeadMapping
            Dim budgetcategoryaccountheadmapping As List(Of i_BudgetCategoryAccountHeadMapping) = Retrieve(String.Format("BudgetCategoryAccountHeadMappingId = {0}", budgetcategoryaccountheadmappingid), connectionStringName)
            If budgetcategoryaccountheadmapping.Count = 0 Then
                Return Nothing
            Else
                Return budgetcategoryaccountheadmapping(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal budgetcategoryaccountheadmappingid As Integer) As i_BudgetCategoryAccountHeadMapping
            Return RetrieveByKey(budgetcategoryaccountheadmappingid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each reader row to a new model object, reading every column by name. The result set
        ''' must therefore contain all eight columns, which the "select *" in Retrieve supplies. A
        ''' DBNull column leaves the property at its default, so nullable fields stay without a
        ''' value.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_BudgetCategoryAccountHeadMapping)
            Dim lstIBudgetCategoryAccountHeadMapping As List(Of i_BudgetCategoryAccountHeadMapping) = New List(Of i_BudgetCategoryAccountHeadMapping)()
            Dim i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping
            While dataReader.Read()
                i_budgetcategoryaccountheadmapping = New i_BudgetCategoryAccountHeadMapping()

                If Not IsDBNull(dataReader("BudgetCategoryAccountHeadMappingId")) Then
                    i_budgetcategoryaccountheadmapping.BudgetCategoryAccountHeadMappingId = CInt(dataReader("BudgetCategoryAccountHeadMappingId"))
                End If
                If Not IsDBNull(dataReader("BudgetCategoryid")) Then
                    i_budgetcategoryaccountheadmapping.BudgetCategoryid = CInt(dataReader("BudgetCategoryid"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    i_budgetcategoryaccountheadmapping.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("NoteNo")) Then
                    i_budgetcategoryaccountheadmapping.NoteNo = CInt(dataReader("NoteNo"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    i_budgetcategoryaccountheadmapping.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate converts the provider's date value. Nulls are filtered out first
                    ' because CInt and CDate cannot convert DBNull.
                    i_budgetcategoryaccountheadmapping.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    i_budgetcategoryaccountheadmapping.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    i_budgetcategoryaccountheadmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                lstIBudgetCategoryAccountHeadMapping.Add(i_budgetcategoryaccountheadmapping)
            End While
            Return lstIBudgetCategoryAccountHeadMapping
        End Function

        ''' <summary>
        ''' Converts a DataTable into model objects by reflection, matching each public property to
        ''' a column of the same name. Returns Nothing, not an empty list, when the table has no
        ''' rows. A property with no matching column makes the DataRow indexer throw, and column
        ''' values are assigned as-is, so column types must match the property types.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_BudgetCategoryAccountHeadMapping)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim lsti_BudgetCategoryAccountHeadMapping As List(Of i_BudgetCategoryAccountHeadMapping) = New List(Of i_BudgetCategoryAccountHeadMapping)()
            Dim i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping = New i_BudgetCategoryAccountHeadMapping()
            ' The property list is read once from a throwaway instance and reused for every row,
            ' since all rows map to the same type.
            Dim pi As PropertyInfo() = i_budgetcategoryaccountheadmapping.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                i_budgetcategoryaccountheadmapping = New i_BudgetCategoryAccountHeadMapping()
                For Each p As PropertyInfo In pi
                    ' DBNull becomes Nothing, which leaves a nullable property without a value.
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(i_budgetcategoryaccountheadmapping, Nothing, Nothing)
                    Else
                        p.SetValue(i_budgetcategoryaccountheadmapping, dr(p.Name), Nothing)
                    End If
                Next
                lsti_BudgetCategoryAccountHeadMapping.Add(i_budgetcategoryaccountheadmapping)
            Next
            i_budgetcategoryaccountheadmapping = Nothing
            pi = Nothing
            Return lsti_BudgetCategoryAccountHeadMapping
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's type and one
        ''' row per list item. Returns Nothing for an empty list. Property values that are Nothing
        ''' become DBNull in the row.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal i_budgetcategoryaccountheadmappingList As List(Of i_BudgetCategoryAccountHeadMapping)) As DataTable
            If i_budgetcategoryaccountheadmappingList.Count = 0 Then Return Nothing
            Dim dr As DataRow
            Dim pi As PropertyInfo() = i_budgetcategoryaccountheadmappingList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While i < pi.Length
                Dim propertyInfo As PropertyInfo = pi(i)
                ' Nullable properties are generic, and DataColumn needs the underlying type. For
                ' Nullable(Of Integer), the type name "System.Nullable`1[System.Int32]" is cut at
                ' "[" and stripped of brackets to "System.Int32", then resolved case-insensitively
                ' without throwing.
                If propertyInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
                i = i + 1
            End While
            i = 0
            While i < i_budgetcategoryaccountheadmappingList.Count
                Dim i_budgetcategoryaccountheadmapping As i_BudgetCategoryAccountHeadMapping = i_budgetcategoryaccountheadmappingList(i)
                dr = dt.NewRow()
                For Each p As PropertyInfo In pi
                    ' The getter is called once here for the null test and again to copy the
                    ' value, so every property is read twice per row.
                    If p.GetValue(i_budgetcategoryaccountheadmapping, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(i_budgetcategoryaccountheadmapping, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i = i + 1
            End While
            dr = Nothing
            pi = Nothing
            Return dt
        End Function
    End Class
End Namespace
