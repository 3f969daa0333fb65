Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods for the d_Rd table: insert, update, delete and select, plus
    ''' conversions between lists of d_Rd and DataTable. No instance state is kept. Each call
    ''' resolves its own Database, builds parameterised SQL text, and runs it either on its own
    ''' connection or inside a caller's DbTransaction. Each overload passes its arguments on to one
    ''' full-argument worker per operation, so a change in behaviour belongs in that worker.
    ''' </summary>
    Public Class d_RdDalc

#Region "Insert Method"
        ''' <summary>
        ''' This method inserts an record into the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd)
            ' Passing the literal 0 to the ByRef RdId parameter makes VB hand the worker a
            ' temporary variable, so the new identity is read but discarded. Use an overload that
            ' takes RdId to receive it. An empty connection string name selects the default named
            ' by ConfigManager.
            Insert(d_rd, Nothing, String.Empty, 0)
        End Sub
        ''' <summary>
        ''' This method inserts an record into the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByVal connectionStringName As String)
            ' Resolves the named connection string instead of the default. The generated identity
            ' is again written into a temporary and lost.
            Insert(d_rd, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts an record into the d_Rd table.
        ''' <br>Also return newly inserted identity value </br>
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="RdId">Retun by reference newly inserted identity value </param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByRef RdId As Int32)
            ' RdId is passed on by reference, so after the call the caller's variable holds the
            ' value scope_identity() returned for the new row. Its incoming value is never read.
            Insert(d_rd, Nothing, String.Empty, RdId)
        End Sub

        ''' <summary>
        ''' This method inserts an record into the d_Rd table.
        ''' <br>Also return newly inserted identity value </br>
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        ''' <param name="RdId">Retun by reference newly inserted identity value </param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByVal connectionStringName As String, ByRef RdId As Int32)
            ' Combines a named connection with identity return. RdId is overwritten on success and
            ' left unchanged if execution throws.
            Insert(d_rd, Nothing, connectionStringName, RdId)
        End Sub

        ''' <summary>
        ''' This method inserts an record into the d_Rd table.
        ''' <br>Also return newly inserted identity value </br>
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="RdId">Retun by reference newly inserted identity value </param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction, ByRef RdId As Int32)
            ' Runs inside the caller's transaction, and the worker does not close that connection,
            ' so commit, rollback and cleanup stay with the caller. RdId is set as soon as the
            ' insert runs, so a later rollback leaves that number pointing at no row.
            Insert(d_rd, transaction, String.Empty, RdId)
        End Sub

        ''' <summary>
        ''' This method inserts an record into the d_Rd table using transaction.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            ' transaction may be Nothing, in which case the worker behaves like the
            ' non-transactional overloads. The identity is discarded into a temporary.
            Insert(d_rd, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts an record into the d_Rd table using transaction.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction)
            ' Uses the default connection string with the caller's transaction. The generated
            ' identity is discarded.
            Insert(d_rd, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This method inserts an record into the d_Rd table using transaction.
        ''' <br>Also return newly inserted identity value </br>
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        ''' <param name="RdId">Retun by reference newly inserted identity value </param>
        Public Shared Sub Insert(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef RdId As Int32)
            ' Worker behind every Insert overload. It builds one batch: an INSERT listing the
            ' seventeen columns other than RdId, followed by "select scope_identity()". It binds
            ' one parameter per column and runs the batch with ExecuteScalar, so the identity of
            ' the row just inserted comes back as the scalar result. RdId is not in the column
            ' list and is only read back.
            Dim db As Database

            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Update,
            ' Delete and Retrieve repeat the same rule, so calls made without a name share that
            ' default connection.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' CreateDatabase looks the name up in the configuration file's connection strings.
                ' A name that is not configured fails here, before any SQL is built.
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            ' value is reassigned in both branches before each AddInParameter, so one field's
            ' value cannot carry over into the next parameter.
            Dim value As Object

            ' The column list and the values list must stay the same length and in the same order.
            ' Values are matched to columns by position, while parameters are matched to
            ' placeholders by name.
            Dim sqlCommand As New StringBuilder

            sqlCommand.Append("insert into d_Rd(")
            ' Column names are bracketed identifiers and must match the table exactly, including
            ' the spelling InstallmentFreeqency, which is also used for the model property and the
            ' parameter name.
            sqlCommand.Append("[AccountId], [InstallmentAmount], [DepositUnit], [DepositPeriod], [InterestRate], [InstallmentFreeqency], [LastInstallmentPaidDate], [MaturityDate], [MaturityAmount], [MaturityIntimation], [TransferAccountId], [ExtraInterestRate], [SchemeCodeId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. The same call is used here
            ' and in AddInParameter, and placeholder and parameter agree only because both come
            ' from it.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstallmentAmount"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DepositUnit"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DepositPeriod"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstallmentFreeqency"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastInstallmentPaidDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MaturityDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MaturityAmount"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MaturityIntimation"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransferAccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExtraInterestRate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SchemeCodeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' scope_identity() returns the identity generated in the current scope, so a trigger
            ' that inserts into another table does not change the value read back. Because it is
            ' sent in the same command text as the INSERT, the SELECT runs in the same batch and
            ' supplies the scalar.
            sqlCommand.Append(" select scope_identity()")

            ' The statement text is fixed at this point. The parameters added below must cover
            ' every placeholder appended above, or execution fails.
            command = db.GetSqlStringCommand(sqlCommand.ToString())

            ' An unset nullable field is sent as DBNull.Value rather than left out, so the column
            ' stores NULL. Unlike Update, an Integer.MinValue or Decimal.MinValue here is written
            ' as that literal number.
            If d_rd.AccountId.HasValue Then
                value = d_rd.AccountId
            Else
                value = DBNull.Value
            End If
            ' DbType.Int32 fixes the parameter type whatever the boxed value is, so DBNull.Value
            ' goes out as a typed NULL.
            db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, value)

            If d_rd.InstallmentAmount.HasValue Then
                value = d_rd.InstallmentAmount
            Else
                value = DBNull.Value
            End If
            ' Decimal parameters carry the model's value unchanged. Any rounding to the column's
            ' scale happens on the server.
            db.AddInParameter(command, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, value)

            If d_rd.DepositUnit.HasValue Then
                value = d_rd.DepositUnit
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("DepositUnit"), DbType.Int32, value)

            If d_rd.DepositPeriod.HasValue Then
                value = d_rd.DepositPeriod
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("DepositPeriod"), DbType.Int32, value)

            If d_rd.InterestRate.HasValue Then
                value = d_rd.InterestRate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, value)

            If d_rd.InstallmentFreeqency.HasValue Then
                value = d_rd.InstallmentFreeqency
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("InstallmentFreeqency"), DbType.Int32, value)

            ' For date columns, both an unset value and DateTime.MinValue become NULL. For
            ' example, a model whose MaturityDate is DateTime.MinValue (1 January 0001) inserts
            ' NULL. That date lies below the range of the SQL datetime type, so it never reaches
            ' the server.
            If d_rd.LastInstallmentPaidDate.HasValue AndAlso d_rd.LastInstallmentPaidDate.Value <> DateTime.MinValue Then
                value = d_rd.LastInstallmentPaidDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastInstallmentPaidDate"), DbType.DateTime, value)

            If d_rd.MaturityDate.HasValue AndAlso d_rd.MaturityDate.Value <> DateTime.MinValue Then
                value = d_rd.MaturityDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("MaturityDate"), DbType.DateTime, value)

            If d_rd.MaturityAmount.HasValue Then
                value = d_rd.MaturityAmount
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("MaturityAmount"), DbType.Decimal, value)

            ' MaturityIntimation is a reference type, so it is tested with Is Nothing rather than
            ' HasValue. An empty string is not Nothing and is stored as an empty string, not NULL.
            If Not d_rd.MaturityIntimation Is Nothing Then
                value = d_rd.MaturityIntimation
            Else
                value = DBNull.Value
            End If
            ' DbType.String sends the text as Unicode.
            db.AddInParameter(command, db.BuildParameterName("MaturityIntimation"), DbType.String, value)

            If d_rd.TransferAccountId.HasValue Then
                value = d_rd.TransferAccountId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("TransferAccountId"), DbType.Int32, value)

            If d_rd.ExtraInterestRate.HasValue Then
                value = d_rd.ExtraInterestRate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, value)

            If d_rd.SchemeCodeId.HasValue Then
                value = d_rd.SchemeCodeId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("SchemeCodeId"), DbType.Int32, value)

            If d_rd.CreatedBy.HasValue Then
                value = d_rd.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

            ' CreatedOn and LastModifiedOn are taken from the model as they are. Nothing here
            ' stamps the current time, so an unset audit date is stored as NULL.
            If d_rd.CreatedOn.HasValue AndAlso d_rd.CreatedOn.Value <> DateTime.MinValue Then
                value = d_rd.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

            If d_rd.LastModifiedBy.HasValue Then
                value = d_rd.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

            If d_rd.LastModifiedOn.HasValue AndAlso d_rd.LastModifiedOn.Value <> DateTime.MinValue Then
                value = d_rd.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


            ' Without a transaction, ExecuteScalar runs on a connection of its own. With one, the
            ' command runs on the transaction's connection, so the insert commits or rolls back
            ' together with the caller's other work.
            Try
                If (transaction Is Nothing) Then
                    ' The scalar from scope_identity() arrives as a numeric value and CType
                    ' narrows it. For example, a decimal 1042 becomes the Integer 1042. A DBNull
                    ' result would make this conversion throw.
                    RdId = CType(db.ExecuteScalar(command), Integer)
                Else
                    RdId = CType(db.ExecuteScalar(command, transaction), Integer)
                End If
            Catch ex As Exception
                ' The same exception object is rethrown to the caller, and the Finally below still
                ' runs before it leaves the method.
                Throw ex 'Throw exception  up the tree
            Finally
                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection belongs to the caller and must stay open for later commands and the
                ' commit.
                If transaction Is Nothing Then
                    If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Method"
        ''' <summary>
        ''' This method updates a record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        Public Shared Function Update(ByVal d_rd As d_Rd) As Integer
            ' Nothing criteria selects the update by primary key, so d_rd.RdId must hold the
            ' target row's key.
            Return Update(d_rd, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        Public Shared Function Update(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Updates by key inside the caller's transaction, using the default connection string.
            Return Update(d_rd, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Function Update(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Updates by key, with both a named connection and a transaction.
            Return Update(d_rd, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="criteria">Criteria for updation</param>
        Public Shared Function Update(ByVal d_rd As d_Rd, ByVal criteria As String) As Integer
            ' A non-empty criteria replaces the key filter and is appended after "where" exactly
            ' as written. Every matching row receives the same SET values, and the model's RdId is
            ' not used.
            Return Update(d_rd, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="criteria">Criteria for updation</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Function Update(ByVal d_rd As d_Rd, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria update on a named connection, without a transaction.
            Return Update(d_rd, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="criteria">Criteria for updation</param>
        Public Shared Function Update(ByVal d_rd As d_Rd, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Criteria update inside the caller's transaction, on the default connection.
            Return Update(d_rd, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates record in the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="criteria">Criteria for updation</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Function Update(ByVal d_rd As d_Rd, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Worker behind every Update overload. The SET list holds only the fields the model
            ' carries, so unset fields keep their stored values. It returns the rows-affected
            ' count from ExecuteNonQuery. Setting a field to its type's MinValue is how a column
            ' is written back to NULL.
            Dim db As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlCommand As New StringBuilder
            ' A comma is written before an assignment only when the builder already holds text.
            ' That is why the "update d_Rd set " prefix is inserted afterwards rather than first:
            ' with the prefix already present, the first assignment would also get a leading
            ' comma.
            If d_rd.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                ' The assignment uses the same BuildParameterName result as the binding below, so
                ' the placeholder and the parameter carry identical names.
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If d_rd.InstallmentAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InstallmentAmount = {0}", db.BuildParameterName("InstallmentAmount"))
            End If
            If d_rd.DepositUnit.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DepositUnit = {0}", db.BuildParameterName("DepositUnit"))
            End If
            If d_rd.DepositPeriod.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DepositPeriod = {0}", db.BuildParameterName("DepositPeriod"))
            End If
            If d_rd.InterestRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If
            If d_rd.InstallmentFreeqency.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InstallmentFreeqency = {0}", db.BuildParameterName("InstallmentFreeqency"))
            End If
            ' Dates are included whenever HasValue is True, even at DateTime.MinValue. The
            ' parameter section below turns that value into NULL.
            If d_rd.LastInstallmentPaidDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastInstallmentPaidDate = {0}", db.BuildParameterName("LastInstallmentPaidDate"))
            End If
            If d_rd.MaturityDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MaturityDate = {0}", db.BuildParameterName("MaturityDate"))
            End If
            If d_rd.MaturityAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MaturityAmount = {0}", db.BuildParameterName("MaturityAmount"))
            End If
            ' An empty MaturityIntimation string is included and written as an empty string. No
            ' marker value clears this column to NULL, because Nothing leaves it out of the
            ' statement.
            If Not d_rd.MaturityIntimation Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("MaturityIntimation = {0}", db.BuildParameterName("MaturityIntimation"))
            End If
            If d_rd.TransferAccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransferAccountId = {0}", db.BuildParameterName("TransferAccountId"))
            End If
            If d_rd.ExtraInterestRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ExtraInterestRate = {0}", db.BuildParameterName("ExtraInterestRate"))
            End If
            If d_rd.SchemeCodeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SchemeCodeId = {0}", db.BuildParameterName("SchemeCodeId"))
            End If
            If d_rd.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Audit fields change only when the caller sets them. Nothing here refreshes
            ' LastModifiedOn automatically.
            If d_rd.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If d_rd.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If d_rd.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When the model carries no values, the method returns 0 without running a command,
            ' the same result as an update that matched no rows. This test must come before the
            ' WHERE clause and prefix are added, because after that the builder is never empty.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Example with an "@" parameter prefix: if only InterestRate and MaturityDate are set
            ' and there is no criteria, the finished text is "update d_Rd set InterestRate =
            ' @InterestRate, MaturityDate = @MaturityDate  where  RdId = @RdId".
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  RdId = {0}", db.BuildParameterName("RdId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' Inserting at position 0 places the prefix ahead of the SET list already built, which
            ' completes the statement in the right order.
            sqlCommand.Insert(0, "update d_Rd set ")

            command = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Parameters are added under exactly the same HasValue tests as the SET list above, so
            ' each placeholder gets one parameter. Changing one condition without the other leaves
            ' a placeholder unbound or adds a stray parameter.
            If d_rd.AccountId.HasValue Then
                ' Integer.MinValue is the marker for "set this column to NULL". Any other value,
                ' including 0 and negative numbers, is written as it is.
                If d_rd.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    ' The Nullable itself is passed as the value. Boxing a Nullable that has a
                    ' value yields the underlying Integer.
                    db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, d_rd.AccountId)
                End If
            End If
            If d_rd.InstallmentAmount.HasValue Then
                ' Decimal.MinValue is the NULL marker for decimal columns. For example, an
                ' InstallmentAmount of Decimal.MinValue writes NULL, while 0 writes zero.
                If d_rd.InstallmentAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, d_rd.InstallmentAmount)
                End If
            End If
            If d_rd.DepositUnit.HasValue Then
                If d_rd.DepositUnit.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("DepositUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("DepositUnit"), DbType.Int32, d_rd.DepositUnit)
                End If
            End If
            If d_rd.DepositPeriod.HasValue Then
                If d_rd.DepositPeriod.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("DepositPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("DepositPeriod"), DbType.Int32, d_rd.DepositPeriod)
                End If
            End If
            If d_rd.InterestRate.HasValue Then
                If d_rd.InterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, d_rd.InterestRate)
                End If
            End If
            If d_rd.InstallmentFreeqency.HasValue Then
                If d_rd.InstallmentFreeqency.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("InstallmentFreeqency"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("InstallmentFreeqency"), DbType.Int32, d_rd.InstallmentFreeqency)
                End If
            End If
            If d_rd.LastInstallmentPaidDate.HasValue Then
                ' DateTime.MinValue clears the column here, which also keeps a date below the SQL
                ' datetime range off the server.
                If d_rd.LastInstallmentPaidDate.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastInstallmentPaidDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastInstallmentPaidDate"), DbType.DateTime, d_rd.LastInstallmentPaidDate)
                End If
            End If
            If d_rd.MaturityDate.HasValue Then
                If d_rd.MaturityDate.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("MaturityDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("MaturityDate"), DbType.DateTime, d_rd.MaturityDate)
                End If
            End If
            If d_rd.MaturityAmount.HasValue Then
                If d_rd.MaturityAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("MaturityAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("MaturityAmount"), DbType.Decimal, d_rd.MaturityAmount)
                End If
            End If
            ' MaturityIntimation has no NULL marker, so the string is bound exactly as held.
            If Not d_rd.MaturityIntimation Is Nothing Then
                db.AddInParameter(command, db.BuildParameterName("MaturityIntimation"), DbType.String, d_rd.MaturityIntimation)
            End If
            If d_rd.TransferAccountId.HasValue Then
                If d_rd.TransferAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("TransferAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("TransferAccountId"), DbType.Int32, d_rd.TransferAccountId)
                End If
            End If
            If d_rd.ExtraInterestRate.HasValue Then
                If d_rd.ExtraInterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, d_rd.ExtraInterestRate)
                End If
            End If
            If d_rd.SchemeCodeId.HasValue Then
                If d_rd.SchemeCodeId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("SchemeCodeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("SchemeCodeId"), DbType.Int32, d_rd.SchemeCodeId)
                End If
            End If
            If d_rd.CreatedBy.HasValue Then
                If d_rd.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, d_rd.CreatedBy)
                End If
            End If
            If d_rd.CreatedOn.HasValue Then
                If d_rd.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, d_rd.CreatedOn)
                End If
            End If
            If d_rd.LastModifiedBy.HasValue Then
                If d_rd.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, d_rd.LastModifiedBy)
                End If
            End If
            If d_rd.LastModifiedOn.HasValue Then
                If d_rd.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_rd.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only in key mode, matching the WHERE text chosen above.
            ' In criteria mode no parameters are bound for the criteria, so it must carry its
            ' values inline.
            If String.IsNullOrEmpty(criteria) Then
                ' Add Primary Keys in the parameter collection
                db.AddInParameter(command, db.BuildParameterName("RdId"), DbType.Int32, d_rd.RdId)
            End If
            ' With no transaction, the statement runs on a connection opened for it. With one, it
            ' runs on the transaction's connection and becomes permanent only when the caller
            ' commits.
            Try
                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery's count becomes the method's result. 0 means no row matched
                    ' the key or criteria.
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex 'Throw exception  up the tree
            Finally
                ' As in Insert, a supplied transaction's connection is left open for the caller.
                If transaction Is Nothing Then
                    If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region  'Update Method

#Region "Delete Methods"
        ''' <summary>
        ''' This method deletes a record from the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        Public Shared Function Delete(ByVal d_rd As d_Rd) As Integer
            ' Deletes by the model's RdId. Only that key is read from d_rd.
            Return Delete(d_rd, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        Public Shared Function Delete(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Deletes by key inside the caller's transaction.
            Return Delete(d_rd, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the d_Rd table.
        ''' </summary>
        ''' <param name="d_rd">Model class object of type <see cref="d_Rd"/></param>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Function Delete(ByVal d_rd As d_Rd, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Deletes by key with a transaction and a named connection.
            Return Delete(d_rd, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the d_Rd table.
        ''' </summary>
        ''' <param name="criteria">Criteria for deletion</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' Nothing for d_rd is acceptable only because a criteria is given. With an empty
            ' criteria, the worker reads d_rd.RdId and a Nothing model throws a
            ' NullReferenceException.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the d_Rd table.
        ''' </summary>
        ''' <param name="criteria">Criteria for deletion</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria delete on a named connection, without a transaction.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the d_Rd table.
        ''' </summary>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="criteria">Criteria for deletion</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Criteria delete inside the caller's transaction, on the default connection.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the d_Rd table.
        ''' </summary>
        ''' <param name="transaction">Valid transaction object</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        ''' <param name="criteria">Criteria for deletion</param>
        Public Shared Function Delete(ByVal d_rd As d_Rd, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Worker behind every Delete overload. It returns the rows removed, as counted by
            ' ExecuteNonQuery; for example, 0 when the key matches nothing. With criteria, every
            ' matching row is removed in one statement.
            Dim db As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from d_Rd")
            ' An empty or Nothing criteria means delete by key. The same test decides below
            ' whether the RdId parameter is bound, so the two must stay in step.
            If String.IsNullOrEmpty(criteria) Then
                ' Example with an "@" prefix: the text becomes "delete from d_Rd where RdId =
                ' @RdId".
                sqlCommand.AppendFormat(" where RdId =  {0}", db.BuildParameterName("RdId"))
            Else
                ' With a criteria such as "AccountId = 7", the statement is "delete from d_Rd
                ' where AccountId = 7" and removes every row with that AccountId.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            command = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                ' In key mode d_rd must not be Nothing, because its RdId supplies the only
                ' parameter.
                db.AddInParameter(command, db.BuildParameterName("RdId"), DbType.Int32, d_rd.RdId)
            End If
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex 'Throw exception  up the tree
            Finally
                If transaction Is Nothing Then
                    If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region 'Delete Methods

#Region "Select Records Methods"
        ''' <summary>
        ''' Use this method to select records from the d_Rd table.
        ''' </summary>
        ''' <param name="criteria">Criteria for select query</param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        ''' <returns>Returns list of d_Rd</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of d_Rd)
            ' Returns the rows of d_Rd that match the optional criteria, mapped to models by
            ' BuildList. The criteria is appended after "where" as written, so it must be a
            ' complete SQL condition with its values inline. An empty criteria returns the whole
            ' table.
            Dim db As Database

            ' "select *" supplies every column BuildList reads by name. A narrower column list
            ' would make those lookups fail.
            Dim sqlCommand As String = "select * from d_Rd"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared outside the Try so the Finally can close it even when ExecuteReader or
            ' BuildList throws.
            Dim dataReader As DbDataReader = Nothing
            Try
                ' This overload runs plain command text on the resolved database. No transaction
                ' is used, so rows written but not yet committed in another transaction are read
                ' under the server's default isolation.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                ' BuildList reads the reader to the end before the Finally runs. Returning a list
                ' rather than the reader means callers never hold it open. An empty result gives
                ' an empty list, not Nothing.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' If ExecuteReader threw, dataReader is still Nothing and nothing is closed. The
                ' IsClosed check avoids closing a reader twice.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Use this method to select records from the d_Rd table.
        ''' </summary>
        ''' <returns>Returns list of d_Rd</returns>
        Public Shared Function Retrieve() As System.Collections.Generic.List(Of d_Rd)
            ' Returns all rows, using the default connection string.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Use this method to select records from the d_Rd table.
        ''' </summary>
        ''' <param name="criteria">Criteria for select query</param>
        ''' <returns>Returns list of d_Rd</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of d_Rd)
            ' Filtered select on the default connection string.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method retrieves a record from the d_Rd table. 
        ''' </summary>
        ''' <param name="rdid">rdid of type <see cref="Int32"/></param>
        ''' <param name="connectionStringName">Connection string name from configuration file</param>
        Public Shared Function RetrieveByKey(ByVal rdid As Int32, ByVal connectionStringName As String) As d_Rd
            ' The key is formatted into the criteria text. For example, rdid 42 gives "RdId = 42",
            ' and the query becomes "select * from d_Rd where RdId = 42".
            Dim coll As List(Of d_Rd) = Retrieve(String.Format("RdId = {0}", rdid), connectionStringName)
            ' No match returns Nothing rather than an empty model, so callers must test for
            ' Nothing.
            If coll.Count = 0 Then
                Return Nothing
            End If

            ' If more than one row matched, only the first row the reader returned is used.
            Return coll(0)
        End Function

        ''' <summary>
        ''' This method retrieves a record from the d_Rd table. 
        ''' </summary>
        ''' <param name="rdid">rdid of type <see cref="Int32"/></param>
        Public Shared Function RetrieveByKey(ByVal rdid As Int32) As d_Rd
            ' Key lookup on the default connection string.
            Return RetrieveByKey(rdid, String.Empty)
        End Function
#End Region 'Select Records Methods

#Region "Build List Method"
        ''' <summary>
        ''' Use this method to build collection of model class from the d_Rd table
        ''' </summary>
        ''' <param name="dataReader">Valid data reader object</param>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As System.Collections.Generic.List(Of d_Rd)
            ' Reads the reader forward once, creating one model per row in result order. Each
            ' column is looked up by name, so every column listed here must be present; extra
            ' columns are ignored.
            Dim list As New List(Of d_Rd)
            Dim model As d_Rd
            ' Read returns False after the last row, which ends the loop. A result with no rows
            ' never enters the loop and yields an empty list.
            While dataReader.Read()
                model = New d_Rd
                ' A NULL column leaves the property as a new d_Rd holds it, so a NULL read back
                ' looks the same as a value never set. For the nullable fields, that means Update
                ' would leave such a column out when the model is written back.
                If Not IsDBNull(dataReader("RdId")) Then
                    model.RdId = CType(dataReader("RdId"), Integer)
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    model.AccountId = CType(dataReader("AccountId"), Integer)
                End If
                If Not IsDBNull(dataReader("InstallmentAmount")) Then
                    model.InstallmentAmount = CType(dataReader("InstallmentAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("DepositUnit")) Then
                    model.DepositUnit = CType(dataReader("DepositUnit"), Integer)
                End If
                If Not IsDBNull(dataReader("DepositPeriod")) Then
                    model.DepositPeriod = CType(dataReader("DepositPeriod"), Integer)
                End If
                If Not IsDBNull(dataReader("InterestRate")) Then
                    model.InterestRate = CType(dataReader("InterestRate"), Decimal)
                End If
                If Not IsDBNull(dataReader("InstallmentFreeqency")) Then
                    model.InstallmentFreeqency = CType(dataReader("InstallmentFreeqency"), Integer)
                End If
                If Not IsDBNull(dataReader("LastInstallmentPaidDate")) Then
                    ' Each CType assumes the reader's value already has the target type: Integer
                    ' for int columns, Decimal and DateTime for the others. A mismatched server
                    ' type throws an InvalidCastException here.
                    model.LastInstallmentPaidDate = CType(dataReader("LastInstallmentPaidDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("MaturityDate")) Then
                    model.MaturityDate = CType(dataReader("MaturityDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("MaturityAmount")) Then
                    model.MaturityAmount = CType(dataReader("MaturityAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("MaturityIntimation")) Then
                    model.MaturityIntimation = CType(dataReader("MaturityIntimation"), String)
                End If
                If Not IsDBNull(dataReader("TransferAccountId")) Then
                    model.TransferAccountId = CType(dataReader("TransferAccountId"), Integer)
                End If
                If Not IsDBNull(dataReader("ExtraInterestRate")) Then
                    model.ExtraInterestRate = CType(dataReader("ExtraInterestRate"), Decimal)
                End If
                If Not IsDBNull(dataReader("SchemeCodeId")) Then
                    model.SchemeCodeId = CType(dataReader("SchemeCodeId"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    model.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    model.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    model.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    model.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                ' The model is added only after all its columns are copied, so a cast failure
                ' partway through throws before a partial model enters the list.
                list.Add(model)
            End While
            Return list
        End Function

        ''' <summary>
        ''' Use this method to build collection of model class from the d_Rd table
        ''' </summary>
        ''' <param name="dt">Valid datatable</param>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of d_Rd)
            ' An empty table returns Nothing rather than an empty list, unlike Retrieve, so
            ' callers must handle both.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim d_rdList As New List(Of d_Rd)
            Dim d_rd As New d_Rd
            ' Properties are read once from a throwaway instance and reused for every row. The
            ' variable is then reused for each new model.
            Dim properties() As Reflection.PropertyInfo = d_rd.GetType.GetProperties
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' A fresh model per row is needed because the list holds references; reusing one
                ' instance would fill the list with copies of the last row.
                d_rd = New d_Rd
                For Each pi As Reflection.PropertyInfo In properties
                    ' Every public property of d_Rd needs a column of the same name in dt, or the
                    ' DataRow indexer throws. DBNull becomes Nothing, which clears a Nullable
                    ' property.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(d_rd, Nothing, Nothing)
                    Else
                        ' The cell value is assigned through reflection without conversion, so its
                        ' .NET type must fit the property type. For example, an Int32 cell fits an
                        ' Integer? property, but an Int64 cell throws.
                        pi.SetValue(d_rd, dr(pi.Name), Nothing)
                    End If
                Next 'pi

                d_rdList.Add(d_rd)
            Next 'i

            ' Clearing the locals does not affect the returned list; its models remain.
            d_rd = Nothing

            properties = Nothing

            Return d_rdList
        End Function

        ''' <summary>
        ''' Use this method to build DataTable from the d_Rd list
        ''' </summary>
        ''' <param name="d_rdList">Valid List of d_Rd</param>
        Public Shared Function ToDataTable(ByVal d_rdList As List(Of d_Rd)) As DataTable
            ' An empty list returns Nothing. The columns come from the runtime type of the first
            ' item, so every item is read against that item's property set.
            If d_rdList.Count = 0 Then Return Nothing
            Dim properties() As Reflection.PropertyInfo = d_rdList(0).GetType.GetProperties
            Dim dt As New DataTable
            Dim dr As DataRow

            ' Columns are created in the order reflection returns the properties, which is not
            ' guaranteed to match declaration order.
            For count As Integer = 0 To properties.Length - 1
                Dim propertyInfo As Reflection.PropertyInfo = properties(count)
                ' Nullable properties cannot be used as DataColumn types, so the underlying type
                ' is recovered from the type's name. For example,
                ' "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]" and stripped
                ' of brackets to "System.Int32". Type.GetType then resolves it with throwOnError
                ' False and ignoreCase True.
                If propertyInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties, such as a String, use their declared type directly.
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
            Next

            ' Rows are added in list order, so row i of the table matches d_rdList(i).
            For i As Integer = 0 To d_rdList.Count - 1
                Dim d_rd As d_Rd = d_rdList(i)
                ' NewRow gives a row with the table's schema. It becomes part of dt only at
                ' Rows.Add below.
                dr = dt.NewRow()

                For count As Integer = 0 To properties.Length - 1
                    Dim pi As Reflection.PropertyInfo = properties(count)
                    ' Properties that hold Nothing, including unset Nullables, are stored as
                    ' DBNull.Value, so they appear as NULL cells.
                    If pi.GetValue(d_rd, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        ' Boxing a Nullable that has a value yields its underlying type, which
                        ' matches the column type chosen above.
                        dr(pi.Name) = pi.GetValue(d_rd, Nothing)
                    End If
                Next 'pi

                dt.Rows.Add(dr)
            Next 'i

            dr = Nothing
            properties = Nothing

            ' The returned table carries only column names, types and rows. No primary key or
            ' constraint is set on it.
            Return dt
        End Function
#End Region 'Build List Method

    End Class
End Namespace
