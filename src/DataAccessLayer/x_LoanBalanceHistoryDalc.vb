Imports System.Data
Imports System.Text
Imports System.Reflection
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic

Namespace DataAccessLayer

    ''' <summary>
    ''' Data access for the x_LoanBalanceHistory table. Every operation builds SQL text, binds
    ''' values as typed parameters and runs the command through an Enterprise Library Database. When
    ''' connectionStringName is empty, that Database comes from ConfigManager.ConnectionStringName.
    ''' With no DbTransaction, each operation closes the command's connection afterwards. With a
    ''' transaction, the connection is left open for the transaction's owner.
    ''' </summary>
    Public Class x_LoanBalanceHistoryDalc

        ''' <summary>
        ''' Inserts a record into the x_LoanBalanceHistory table.
        ''' </summary>
        ''' <param name="x_loanbalancehistory">x_LoanBalanceHistory object to be inserted.</param>
        ''' <remarks>
        ''' This insert method does not insert value for the Identity column LoanBalHistoryId and returns 
        ''' the auto-generated value for the Identity column 
        '''</remarks>
        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory)
            ' A literal 0 passed to the ByRef LoanBalHistoryId goes into a temporary variable, so
            ' the generated identity is thrown away. The same holds for every Insert overload that
            ' passes 0.
            Insert(x_loanbalancehistory, Nothing, String.Empty, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal connectionStringName As String)
            Insert(x_loanbalancehistory, Nothing, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByRef LoanBalHistoryId As Integer)
            ' Here the caller's variable is passed on ByRef, so it receives the identity from
            ' scope_identity() after the insert.
            Insert(x_loanbalancehistory, Nothing, String.Empty, LoanBalHistoryId)
        End Sub

        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal connectionStringName As String, ByRef LoanBalHistoryId As Integer)
            Insert(x_loanbalancehistory, Nothing, connectionStringName, LoanBalHistoryId)
        End Sub

        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction, ByRef LoanBalHistoryId As Integer)
            Insert(x_loanbalancehistory, transaction, String.Empty, LoanBalHistoryId)
        End Sub

        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_loanbalancehistory, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction)
            Insert(x_loanbalancehistory, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' All Insert overloads end up here. Each nullable property becomes one typed input
        ''' parameter, and DBNull is used when it has no value. LoanBalHistoryId is left out of the
        ''' column list because the database generates it. The new identity is read back through the
        ''' same batch.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanBalHistoryId As Integer)
            Dim db As Database
            ' An empty or null name falls back to the configured default connection string. The
            ' Update, Delete and Retrieve methods choose their Database the same way.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            Dim keyValue As Object

            ' The column list and the parameter list below must stay in the same order, because
            ' the values are matched to the columns by position.
            sqlCommand.Append("insert into x_LoanBalanceHistory(")
            sqlCommand.Append("[AccountHeadId], [AccountId], [Balance], [BalanceDate], [InterestRate], [PenalInterestRate], [createdby], [createdon], [LastModifiedBy], [LastModifiedOn], [OdBalance]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. With SQL Server,
            ' "AccountHeadId" becomes "@AccountHeadId". The same call is used again when the
            ' parameter is bound, so the names match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Balance"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BalanceDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PenalInterestRate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("createdby"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("createdon"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OdBalance"))
            sqlCommand.Append(")")
            ' The identity query runs in the same batch, so ExecuteScalar returns the identity
            ' created by this insert and not one from another scope.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' keyValue is reused for every column. An empty Nullable is turned into DBNull because
            ' a database parameter cannot carry Nothing as SQL NULL.
            If (x_loanbalancehistory.AccountHeadId.HasValue) Then
                keyValue = x_loanbalancehistory.AccountHeadId
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, keyValue)

            If (x_loanbalancehistory.AccountId.HasValue) Then
                keyValue = x_loanbalancehistory.AccountId
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, keyValue)

            If (x_loanbalancehistory.Balance.HasValue) Then
                keyValue = x_loanbalancehistory.Balance
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, keyValue)

            ' For the date columns, DateTime.MinValue is also stored as NULL. A BalanceDate
            ' holding DateTime.MinValue is inserted as NULL, just like one with no value. The
            ' numeric columns are written exactly as given.
            If (x_loanbalancehistory.BalanceDate.HasValue AndAlso x_loanbalancehistory.BalanceDate.Value <> DateTime.MinValue) Then
                keyValue = x_loanbalancehistory.BalanceDate
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BalanceDate"), DbType.DateTime, keyValue)

            If (x_loanbalancehistory.InterestRate.HasValue) Then
                keyValue = x_loanbalancehistory.InterestRate
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, keyValue)

            If (x_loanbalancehistory.PenalInterestRate.HasValue) Then
                keyValue = x_loanbalancehistory.PenalInterestRate
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, keyValue)

            If (x_loanbalancehistory.createdby.HasValue) Then
                keyValue = x_loanbalancehistory.createdby
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("createdby"), DbType.Int32, keyValue)

            If (x_loanbalancehistory.createdon.HasValue AndAlso x_loanbalancehistory.createdon.Value <> DateTime.MinValue) Then
                keyValue = x_loanbalancehistory.createdon
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("createdon"), DbType.DateTime, keyValue)

            If (x_loanbalancehistory.LastModifiedBy.HasValue) Then
                keyValue = x_loanbalancehistory.LastModifiedBy
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, keyValue)

            If (x_loanbalancehistory.LastModifiedOn.HasValue AndAlso x_loanbalancehistory.LastModifiedOn.Value <> DateTime.MinValue) Then
                keyValue = x_loanbalancehistory.LastModifiedOn
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, keyValue)

            If (x_loanbalancehistory.OdBalance.HasValue) Then
                keyValue = x_loanbalancehistory.OdBalance
            Else
                keyValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OdBalance"), DbType.Decimal, keyValue)

            Try
                If transaction Is Nothing Then
                    ' scope_identity() returns a numeric value, and CInt narrows it to Integer for
                    ' the ByRef output.
                    LoanBalHistoryId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    LoanBalHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it, meaning no transaction
                ' was given. Closing a connection that belongs to a transaction would end that
                ' transaction's work.
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the x_LoanBalanceHistory table.
        ''' </summary>
        ''' <param name="x_loanbalancehistory">x_LoanBalanceHistory object to be updated. </param>
        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory) As Integer
            ' Passing Nothing as criteria makes the central Update match the row by the object's
            ' LoanBalHistoryId.
            Return Update(x_loanbalancehistory, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction) As Integer
            Return Update(x_loanbalancehistory, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_loanbalancehistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the SET clause is applied to every row that matches the criteria text,
        ''' not just one row with a given key.
        ''' </summary>
        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal criteria As String) As Integer
            Return Update(x_loanbalancehistory, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_loanbalancehistory, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_loanbalancehistory, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' All Update overloads end up here. A property is included in the SET list only if it has
        ''' a value, so properties left empty keep their database values. The return value is the
        ''' number of affected rows from ExecuteNonQuery.
        ''' </summary>
        Public Shared Function Update(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            If x_loanbalancehistory.AccountHeadId.HasValue() Then
                ' A comma is added only once the builder already holds an assignment. This keeps a
                ' leading separator out of the SET list, whichever property happens to come first.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If x_loanbalancehistory.AccountId.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_loanbalancehistory.Balance.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
            End If

            If x_loanbalancehistory.BalanceDate.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BalanceDate = {0}", db.BuildParameterName("BalanceDate"))
            End If

            If x_loanbalancehistory.InterestRate.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If

            If x_loanbalancehistory.PenalInterestRate.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PenalInterestRate = {0}", db.BuildParameterName("PenalInterestRate"))
            End If

            If x_loanbalancehistory.createdby.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("createdby = {0}", db.BuildParameterName("createdby"))
            End If

            If x_loanbalancehistory.createdon.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("createdon = {0}", db.BuildParameterName("createdon"))
            End If

            If x_loanbalancehistory.LastModifiedBy.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_loanbalancehistory.LastModifiedOn.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If x_loanbalancehistory.OdBalance.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OdBalance = {0}", db.BuildParameterName("OdBalance"))
            End If

            ' If no property has a value, nothing needs updating. The method returns 0 rows
            ' without running any SQL.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' The WHERE clause is appended after the SET list and before the "update ... set"
            ' prefix is added. Example: AccountId = 5 and Balance = 100.5 give "update
            ' x_LoanBalanceHistory set AccountId = @AccountId, Balance = @Balance  where
            ' LoanBalHistoryId = @LoanBalHistoryId".
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  LoanBalHistoryId = {0}", db.BuildParameterName("LoanBalHistoryId"))
            Else
                ' The criteria text is copied into the SQL exactly as given. It must be a complete
                ' WHERE condition, written with the table's column names.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The verb is put in front last because, until this point, the empty-builder check
            ' above depends on the builder holding only the assignments.
            sqlCommand.Insert(0, "update x_LoanBalanceHistory set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            ' Parameters are bound under the same HasValue tests that built the SET list. That
            ' way, every placeholder in the SQL has exactly one matching parameter.
            If x_loanbalancehistory.AccountHeadId.HasValue() Then
                ' The type's MinValue is the way to clear a column. A property that has a value of
                ' Int32.MinValue, Decimal.MinValue or DateTime.MinValue is included in SET and
                ' bound as DBNull, so that column is set to NULL.
                If (x_loanbalancehistory.AccountHeadId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_loanbalancehistory.AccountHeadId)
                End If
            End If


            If x_loanbalancehistory.AccountId.HasValue() Then
                If (x_loanbalancehistory.AccountId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_loanbalancehistory.AccountId)
                End If
            End If


            If x_loanbalancehistory.Balance.HasValue() Then
                If (x_loanbalancehistory.Balance.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, x_loanbalancehistory.Balance)
                End If
            End If


            If x_loanbalancehistory.BalanceDate.HasValue() Then
                If (x_loanbalancehistory.BalanceDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalanceDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalanceDate"), DbType.DateTime, x_loanbalancehistory.BalanceDate)
                End If
            End If


            If x_loanbalancehistory.InterestRate.HasValue() Then
                If (x_loanbalancehistory.InterestRate.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_loanbalancehistory.InterestRate)
                End If
            End If


            If x_loanbalancehistory.PenalInterestRate.HasValue() Then
                If (x_loanbalancehistory.PenalInterestRate.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, x_loanbalancehistory.PenalInterestRate)
                End If
            End If


            If x_loanbalancehistory.createdby.HasValue() Then
                If (x_loanbalancehistory.createdby.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("createdby"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("createdby"), DbType.Int32, x_loanbalancehistory.createdby)
                End If
            End If


            If x_loanbalancehistory.createdon.HasValue() Then
                If (x_loanbalancehistory.createdon.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("createdon"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("createdon"), DbType.DateTime, x_loanbalancehistory.createdon)
                End If
            End If


            If x_loanbalancehistory.LastModifiedBy.HasValue() Then
                If (x_loanbalancehistory.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_loanbalancehistory.LastModifiedBy)
                End If
            End If


            If x_loanbalancehistory.LastModifiedOn.HasValue() Then
                If (x_loanbalancehistory.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_loanbalancehistory.LastModifiedOn)
                End If
            End If


            If x_loanbalancehistory.OdBalance.HasValue() Then
                If (x_loanbalancehistory.OdBalance.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OdBalance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OdBalance"), DbType.Decimal, x_loanbalancehistory.OdBalance)
                End If
            End If


            ' The key parameter is bound only when the WHERE clause used the key placeholder. With
            ' criteria, no key parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanBalHistoryId"), DbType.Int32, x_loanbalancehistory.LoanBalHistoryId)
            End If

            Dim ret As Integer

            Try
                If transaction Is Nothing Then
                    ret = db.ExecuteNonQuery(dbCommand)
                Else
                    ret = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no transaction owns it.
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return ret
        End Function

        ''' <summary>
        ''' Deletes a record from the x_LoanBalanceHistory table by its primary key.
        ''' </summary>
        ''' <param name="x_loanbalancehistory">x_LoanBalanceHistory object to be deleted. </param>
        Public Shared Function Delete(ByVal x_loanbalancehistory As x_LoanBalanceHistory) As Integer
            ' This overload deletes by key. The object must not be Nothing, because its
            ' LoanBalHistoryId is read when the parameter is bound.
            Return Delete(x_loanbalancehistory, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_loanbalancehistory, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_loanbalancehistory, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The object passed on is Nothing, so criteria must not be empty. An empty criteria
            ' sends the call down the key path, which reads LoanBalHistoryId from Nothing and
            ' fails there.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' All Delete overloads end up here. It deletes either the row matching the object's key or
        ''' every row matching criteria, and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal x_loanbalancehistory As x_LoanBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from x_LoanBalanceHistory")
            ' The same empty-criteria test chooses between the key placeholder here and the key
            ' binding below. Both must stay in step.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where LoanBalHistoryId =  {0}", db.BuildParameterName("LoanBalHistoryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanBalHistoryId"), DbType.Int32, x_loanbalancehistory.LoanBalHistoryId)
            End If
            Dim ret As Integer
            Try
                If transaction Is Nothing Then
                    ret = db.ExecuteNonQuery(dbCommand)
                Else
                    ret = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert and Update, the connection is closed only when no transaction owns
                ' it.
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Retrieves a list of x_LoanBalanceHistory objects that satisfy a condition specified by a criteria. To retrieve all 
        ''' records in the table, set criteria to either null or an empty string.
        ''' </summary>
        ''' <param name="criteria">Criteria for querying x_LoanBalanceHistory.</param>
        ''' <remarks>
        ''' To retrieve all records in the table, set criteria to either null or an empty string.
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_LoanBalanceHistory)
            ' Returns every column of every row. The overloads with no criteria call this with an
            ' empty string, which reads the whole table.
            Dim sqlCommand As String = "select * from x_LoanBalanceHistory"

            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria text is appended without any parameters. For example, "AccountId =
                ' 7" produces "select * from x_LoanBalanceHistory where AccountId = 7".
                sqlCommand &= " where " & criteria
            End If

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The reader is set to Nothing first so the Finally block can tell whether
            ' ExecuteReader ever returned one.
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                ' BuildList reads every row before the Return finishes. The Finally block runs
                ' only after that, so the reader is not closed while it is still being read.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader here also frees its connection. This happens on both the
                ' success path and the failure path.
                If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of x_LoanBalanceHistory)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_LoanBalanceHistory)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a x_LoanBalanceHistory object corresponding to its primary key.
        ''' </summary>
        ''' <returns>A x_LoanBalanceHistory object.</returns>
        Public Shared Function RetrieveByKey(ByVal loanbalhistoryid As Integer, ByVal connectionStringName As String) As x_LoanBalanceHistory
            ' The key is formatted straight into a criteria string. For example, key 42 gives
            ' "LoanBalHistoryId = 42" and then "select * from x_LoanBalanceHistory where
            ' LoanBalHistoryId = 42".
            Dim x_loanbalancehistoryList As List(Of x_LoanBalanceHistory) = Retrieve(String.Format("LoanBalHistoryId = {0}", loanbalhistoryid), connectionStringName)
            ' If no row matches, Nothing is returned rather than an empty object. If more than one
            ' row matches, the first row is returned.
            If x_loanbalancehistoryList.Count = 0 Then
                Return Nothing
            End If
            Return x_loanbalancehistoryList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal loanbalhistoryid As Integer) As x_LoanBalanceHistory
            Return RetrieveByKey(loanbalhistoryid, String.Empty)
        End Function

        ''' <summary>
        ''' Turns each row of the reader into a new object, reading columns by name. The result set
        ''' must contain every column named here. The list is empty, not Nothing, when there are no
        ''' rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_LoanBalanceHistory)
            Dim x_loanbalancehistoryList As New List(Of x_LoanBalanceHistory)
            Dim loanBalanceHistory As x_LoanBalanceHistory

            While dataReader.Read()
                loanBalanceHistory = New x_LoanBalanceHistory()

                ' A property is assigned only when its column is not NULL, so a NULL column leaves
                ' the property at the value it had after construction.
                If Not IsDBNull(dataReader("LoanBalHistoryId")) Then
                    loanBalanceHistory.LoanBalHistoryId = CInt(dataReader("LoanBalHistoryId"))
                End If

                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    loanBalanceHistory.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If

                If Not IsDBNull(dataReader("AccountId")) Then
                    loanBalanceHistory.AccountId = CInt(dataReader("AccountId"))
                End If

                If Not IsDBNull(dataReader("Balance")) Then
                    ' CDec and CDate convert the provider's boxed value into the property's type.
                    ' For example, a SQL decimal arrives as a boxed Decimal.
                    loanBalanceHistory.Balance = CDec(dataReader("Balance"))
                End If

                If Not IsDBNull(dataReader("BalanceDate")) Then
                    loanBalanceHistory.BalanceDate = CDate(dataReader("BalanceDate"))
                End If

                If Not IsDBNull(dataReader("InterestRate")) Then
                    loanBalanceHistory.InterestRate = CDec(dataReader("InterestRate"))
                End If

                If Not IsDBNull(dataReader("PenalInterestRate")) Then
                    loanBalanceHistory.PenalInterestRate = CDec(dataReader("PenalInterestRate"))
                End If

                If Not IsDBNull(dataReader("createdby")) Then
                    loanBalanceHistory.createdby = CInt(dataReader("createdby"))
                End If

                If Not IsDBNull(dataReader("createdon")) Then
                    loanBalanceHistory.createdon = CDate(dataReader("createdon"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    loanBalanceHistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    loanBalanceHistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                If Not IsDBNull(dataReader("OdBalance")) Then
                    loanBalanceHistory.OdBalance = CDec(dataReader("OdBalance"))
                End If


                x_loanbalancehistoryList.Add(loanBalanceHistory)
            End While

            Return x_loanbalancehistoryList
        End Function

        ''' <summary>
        ''' Maps a DataTable back to objects using reflection. Every public property of
        ''' x_LoanBalanceHistory must have a column with the same name, otherwise the DataRow
        ''' indexer throws. A table with no rows returns Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_LoanBalanceHistory)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim _x_loanbalancehistory As New List(Of x_LoanBalanceHistory)

            Dim dr As DataRow
            Dim loanBalanceHistory As x_LoanBalanceHistory = New x_LoanBalanceHistory()
            ' The properties are read once from a template instance and reused for every row. A
            ' new instance is still created for each row below.
            Dim props() As PropertyInfo = loanBalanceHistory.GetType.GetProperties


            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                loanBalanceHistory = New x_LoanBalanceHistory
                For Each prop As PropertyInfo In props
                    ' DBNull becomes Nothing when written to the property. Any other value is
                    ' assigned as it is, so its runtime type must match the property's type, for
                    ' example a boxed Decimal for a Decimal? property.
                    If dr(prop.Name) Is System.DBNull.Value Then
                        prop.SetValue(loanBalanceHistory, Nothing, Nothing)
                    Else
                        prop.SetValue(loanBalanceHistory, dr(prop.Name), Nothing)
                    End If
                Next
                _x_loanbalancehistory.Add(loanBalanceHistory)
            Next
            loanBalanceHistory = Nothing
            props = Nothing
            Return _x_loanbalancehistory
        End Function

        ''' <summary>
        ''' The reverse of ToListOfObjects: it builds one column per public property and one row per
        ''' object. An empty list returns Nothing. Passing Nothing as the list fails at the Count
        ''' check.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_loanbalancehistoryList As List(Of x_LoanBalanceHistory)) As DataTable
            If x_loanbalancehistoryList.Count = 0 Then
                Return Nothing
            End If

            Dim dr As DataRow
            Dim _x_loanbalancehistory As x_LoanBalanceHistory
            ' The columns come from the runtime type of the first item. Every later item must have
            ' the same properties, since values are read through these PropertyInfo objects.
            Dim props() As PropertyInfo = x_loanbalancehistoryList.Item(0).GetType.GetProperties
            Dim dt As New DataTable
            Dim j As Integer = 0
            While (j < props.Length)
                Dim prop As PropertyInfo = props(j)
                ' A DataColumn cannot have a Nullable type, so the underlying type is taken from
                ' the type name. "System.Nullable`1[System.Int32]" is cut from the "[" to
                ' "[System.Int32]", and removing the brackets leaves "System.Int32".
                If prop.PropertyType.IsGenericType Then
                    ' Type.GetType is called with throwOnError False and ignoreCase True. It
                    ' resolves core types such as System.Int32, System.Decimal and System.DateTime
                    ' by name.
                    dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring((prop.PropertyType.ToString.IndexOf("["))).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
                j = (j + 1)
            End While
            Dim i As Integer = 0
            While (i < x_loanbalancehistoryList.Count)
                _x_loanbalancehistory = x_loanbalancehistoryList.Item(i)
                dr = dt.NewRow
                Dim k As Integer = 0
                While (k < props.Length)
                    Dim prop As PropertyInfo = props(k)
                    ' A property that is Nothing, such as an empty Nullable, is stored as DBNull.
                    ' This matches how ToListOfObjects turns DBNull back into Nothing.
                    If prop.GetValue(_x_loanbalancehistory, Nothing) Is Nothing Then
                        dr(prop.Name) = System.DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(_x_loanbalancehistory, Nothing)
                    End If
                    k = (k + 1)
                End While
                dt.Rows.Add(dr)
                i = (i + 1)
            End While
            dr = Nothing
            props = Nothing
            Return dt
        End Function

    End Class
End Namespace
