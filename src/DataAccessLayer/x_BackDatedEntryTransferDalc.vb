#Region " Namespace Imports "

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods for the x_BackDatedEntryTransfer table. Each group of Insert,
    ''' Update, Delete and Retrieve overloads forwards to one full overload. That overload picks the
    ''' database, builds parameterized SQL text and runs it, either on its own connection or inside
    ''' the caller's DbTransaction. No state is kept between calls, and each full overload creates
    ''' its Database from DatabaseFactory on every call. BuildList turns a data reader into model
    ''' objects for Retrieve. ToListOfObjects and ToDataTable convert between lists and DataTables
    ''' by reflecting over the model's public properties.
    ''' </summary>
    Public Class x_BackDatedEntryTransferDalc

#Region " Insert Method(s) "
        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer)
            Dim BackDatedEntryTransferId As Integer = 0 'Ignored
            ' Passing Nothing for the transaction and String.Empty for the connection name makes
            ' the full overload run on its own connection, using the default connection string
            ' name from ConfigManager.
            Insert(x_backdatedentrytransfer, Nothing, String.Empty, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal connectionStringName As String)
            Dim BackDatedEntryTransferId As Integer = 0 'Ignored
            ' Same as the single-argument form but against the named connection string. The
            ' generated key is written into the local and then dropped.
            Insert(x_backdatedentrytransfer, Nothing, connectionStringName, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByRef BackDatedEntryTransferId As Integer)
            ' The ByRef id is forwarded straight through, so after a successful call the caller's
            ' variable holds the identity value the database gave the new row.
            Insert(x_backdatedentrytransfer, Nothing, String.Empty, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal connectionStringName As String, ByRef BackDatedEntryTransferId As Integer)
            ' Combines a named connection string with returning the new key through the ByRef
            ' argument.
            Insert(x_backdatedentrytransfer, Nothing, connectionStringName, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction, ByRef BackDatedEntryTransferId As Integer)
            ' With a transaction, the insert runs on the transaction's connection, and committing,
            ' rolling back and closing stay with the caller.
            Insert(x_backdatedentrytransfer, transaction, String.Empty, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim BackDatedEntryTransferId As Integer = 0 'Ignored
            ' Transaction and named connection, with the generated key discarded.
            Insert(x_backdatedentrytransfer, transaction, connectionStringName, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction)
            Dim BackDatedEntryTransferId As Integer = 0 'Ignored
            ' Transaction on the default connection string, with the generated key discarded.
            Insert(x_backdatedentrytransfer, transaction, String.Empty, BackDatedEntryTransferId)
        End Sub

        ''' <summary>
        ''' Saves a x_BackDatedEntryTransfer record to the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Sub Insert(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BackDatedEntryTransferId As Integer)
            Dim database As Database
            ' A null or empty name falls back to ConfigManager.ConnectionStringName. Any other
            ' name is passed as is, so an unknown name fails inside DatabaseFactory before any SQL
            ' is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            Dim sqlCommand As New StringBuilder()
            ' The column list names all twelve data columns in a fixed order.
            ' BackDatedEntryTransferId is not among them, so its value is generated by the
            ' database and read back below.
            sqlCommand.Append("insert into x_BackDatedEntryTransfer(")
            sqlCommand.Append("[TransactionDate], [TransactionAmount], [DebitAccountHeadId], " & _
         "[DebitAccountId], [CreditAccountHeadId], [CreditAccountId], [Remarks], [PassedBy], " & _
         "[CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' Placeholders come from BuildParameterName so their prefix matches the provider. Each
            ' must sit in the same position as its column in the list above, and each one gets a
            ' parameter below even when its value is NULL.
            sqlCommand.AppendFormat("{0}", database.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("TransactionAmount"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("DebitAccountHeadId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("DebitAccountId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreditAccountHeadId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreditAccountId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' The identity query runs in the same batch as the insert, so scope_identity returns
            ' the key this insert created. ExecuteScalar reads it as the first column of the first
            ' row, and CInt narrows it to Integer.
            sqlCommand.Append(" select scope_identity()")

            command = database.GetSqlStringCommand(sqlCommand.ToString())

            ' dbValue is reused for every column. It holds the model value, or DBNull.Value when
            ' the model has none, so every placeholder in the values list is bound.
            Dim dbValue As Object

            ' DateTime.MinValue is treated the same as a missing date. For example, a
            ' TransactionDate holding 1/1/0001 is stored as NULL rather than as that date.
            If x_backdatedentrytransfer.TransactionDate.HasValue AndAlso x_backdatedentrytransfer.TransactionDate.Value <> DateTime.MinValue Then
                dbValue = x_backdatedentrytransfer.TransactionDate
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("TransactionDate"), DbType.DateTime, dbValue)

            ' For the numeric and id columns, only a value that was never set becomes NULL. This
            ' method has no MinValue check for them, so a value such as Int32.MinValue is sent as
            ' an ordinary number.
            If x_backdatedentrytransfer.TransactionAmount.HasValue Then
                dbValue = x_backdatedentrytransfer.TransactionAmount
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("TransactionAmount"), DbType.Decimal, dbValue)

            If x_backdatedentrytransfer.DebitAccountHeadId.HasValue Then
                dbValue = x_backdatedentrytransfer.DebitAccountHeadId
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("DebitAccountHeadId"), DbType.Int32, dbValue)

            If x_backdatedentrytransfer.DebitAccountId.HasValue Then
                dbValue = x_backdatedentrytransfer.DebitAccountId
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("DebitAccountId"), DbType.Int32, dbValue)

            If x_backdatedentrytransfer.CreditAccountHeadId.HasValue Then
                dbValue = x_backdatedentrytransfer.CreditAccountHeadId
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CreditAccountHeadId"), DbType.Int32, dbValue)

            If x_backdatedentrytransfer.CreditAccountId.HasValue Then
                dbValue = x_backdatedentrytransfer.CreditAccountId
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CreditAccountId"), DbType.Int32, dbValue)

            ' Remarks is a reference type, so Nothing stands for missing. An empty string is not
            ' Nothing and is stored as an empty string, not as NULL.
            If x_backdatedentrytransfer.Remarks IsNot Nothing Then
                dbValue = x_backdatedentrytransfer.Remarks
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("Remarks"), DbType.String, dbValue)

            If x_backdatedentrytransfer.PassedBy.HasValue Then
                dbValue = x_backdatedentrytransfer.PassedBy
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("PassedBy"), DbType.Int32, dbValue)

            If x_backdatedentrytransfer.CreatedBy.HasValue Then
                dbValue = x_backdatedentrytransfer.CreatedBy
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, dbValue)


            ' The audit dates follow the same MinValue-to-NULL rule as TransactionDate.
            If x_backdatedentrytransfer.CreatedOn.HasValue AndAlso x_backdatedentrytransfer.CreatedOn.Value <> DateTime.MinValue Then
                dbValue = x_backdatedentrytransfer.CreatedOn
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, dbValue)

            If x_backdatedentrytransfer.LastModifiedBy.HasValue Then
                dbValue = x_backdatedentrytransfer.LastModifiedBy
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, dbValue)


            If x_backdatedentrytransfer.LastModifiedOn.HasValue AndAlso x_backdatedentrytransfer.LastModifiedOn.Value <> DateTime.MinValue Then
                dbValue = x_backdatedentrytransfer.LastModifiedOn
            Else
                dbValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbValue)

            ' Without a transaction the library opens and manages the connection for the call.
            ' With one, the command joins the caller's connection and transaction.
            Try
                If transaction Is Nothing Then
                    ' The new key flows back through the ByRef parameter. If ExecuteScalar throws,
                    ' no assignment happens and the caller's variable keeps its earlier value.
                    BackDatedEntryTransferId = CInt(database.ExecuteScalar(command))
                Else
                    BackDatedEntryTransferId = CInt(database.ExecuteScalar(command, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed, because a
                ' transaction's connection belongs to the caller and closing it would end their
                ' unit of work. The null and State checks skip connections that are absent or
                ' already closed.
                If transaction Is Nothing Then
                    If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#Region " Update Method(s) "

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer) As Integer

            ' Nothing as criteria makes the full overload select the row by the model's
            ' BackDatedEntryTransferId, on the default connection with no transaction.
            Dim recordsAffected As Integer = Update(x_backdatedentrytransfer, Nothing, Nothing, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction) As Integer

            ' Key-based update inside the caller's transaction.
            Dim recordsAffected As Integer = Update(x_backdatedentrytransfer, Nothing, transaction, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Key-based update inside the caller's transaction, against a named connection string.
            Dim recordsAffected As Integer = Update(x_backdatedentrytransfer, Nothing, transaction, connectionStringName)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to update</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal criteria As String) As Integer

            ' Criteria-based update. A non-empty criteria replaces the key lookup, so every
            ' matching row receives the same column values.
            Dim recordsAffected As Integer = Update(x_backdatedentrytransfer, criteria, Nothing, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to update</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Criteria-based update against a named connection string.
            Dim recordsAffected As Integer = Update(x_backdatedentrytransfer, criteria, Nothing, connectionStringName)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to update</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Criteria-based update inside the caller's transaction.
            Dim recordsAffected As Integer = Update(x_backdatedentrytransfer, criteria, transaction, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Updates a record in the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to update</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Update(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim database As Database
            ' Connection resolution matches Insert: an empty name uses the configured default.
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            ' The set clause is built first without the "update ... set" prefix, so an empty
            ' builder afterwards means no column was chosen.
            Dim sqlCommand As New StringBuilder()


            ' Only properties that hold a value join the set clause, so an unset nullable leaves
            ' that column unchanged in the table. To write NULL, a caller assigns the MinValue
            ' sentinel, which is bound as DBNull further down.
            If x_backdatedentrytransfer.TransactionDate.HasValue Then
                ' A comma is added only when the builder already has text, so the list has no
                ' leading comma. For example, it reads "TransactionAmount = @TransactionAmount,
                ' Remarks = @Remarks" when only those two are set, with the provider's prefix in
                ' place of @.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionDate = {0}", database.BuildParameterName("TransactionDate"))
            End If


            If x_backdatedentrytransfer.TransactionAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionAmount = {0}", database.BuildParameterName("TransactionAmount"))
            End If


            If x_backdatedentrytransfer.DebitAccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DebitAccountHeadId = {0}", database.BuildParameterName("DebitAccountHeadId"))
            End If

            If x_backdatedentrytransfer.DebitAccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DebitAccountId = {0}", database.BuildParameterName("DebitAccountId"))
            End If

            If x_backdatedentrytransfer.CreditAccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreditAccountHeadId = {0}", database.BuildParameterName("CreditAccountHeadId"))
            End If

            If x_backdatedentrytransfer.CreditAccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreditAccountId = {0}", database.BuildParameterName("CreditAccountId"))
            End If

            ' Remarks joins whenever it is not Nothing. There is no sentinel for it here, so this
            ' method writes an empty or non-empty string but cannot write NULL to Remarks.
            If x_backdatedentrytransfer.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
            End If

            If x_backdatedentrytransfer.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PassedBy = {0}", database.BuildParameterName("PassedBy"))
            End If

            If x_backdatedentrytransfer.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If

            ' The date columns also join on HasValue alone. A MinValue date still joins, and its
            ' parameter is bound as NULL below.
            If x_backdatedentrytransfer.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If

            If x_backdatedentrytransfer.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If

            If x_backdatedentrytransfer.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            ' When nothing is set, no SQL runs and 0 is returned. That is the same count as an
            ' update that matched no rows, so callers cannot tell the two apart from the result.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria, the row is chosen by the model's key. With criteria, the text is
            ' appended verbatim as the where clause and the model's key is ignored, so the
            ' criteria must be valid SQL for this table and may match many rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  BackDatedEntryTransferId = {0}", database.BuildParameterName("BackDatedEntryTransferId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only after the emptiness check. A key update
            ' with one column reads "update x_BackDatedEntryTransfer set TransactionAmount =
            ' @TransactionAmount  where  BackDatedEntryTransferId = @BackDatedEntryTransferId".
            sqlCommand.Insert(0, "update x_BackDatedEntryTransfer set ")

            command = database.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under the same tests as the set clause, so each placeholder has
            ' exactly one parameter. Changing a test in one block but not the other leaves a
            ' placeholder unbound or a parameter unused.
            If x_backdatedentrytransfer.TransactionDate.HasValue Then
                ' The MinValue sentinel becomes DBNull, and any other value is written as is. For
                ' example, DebitAccountId = Int32.MinValue writes NULL, while DebitAccountId = 7
                ' writes 7.
                If x_backdatedentrytransfer.TransactionDate.Value = DateTime.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("TransactionDate"), DbType.DateTime, x_backdatedentrytransfer.TransactionDate)
                End If
            End If

            If x_backdatedentrytransfer.TransactionAmount.HasValue Then
                ' For the amount, the sentinel that means NULL is Decimal.MinValue.
                If x_backdatedentrytransfer.TransactionAmount.Value = Decimal.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("TransactionAmount"), DbType.Decimal, x_backdatedentrytransfer.TransactionAmount)
                End If
            End If

            If x_backdatedentrytransfer.DebitAccountHeadId.HasValue Then
                If x_backdatedentrytransfer.DebitAccountHeadId.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("DebitAccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("DebitAccountHeadId"), DbType.Int32, x_backdatedentrytransfer.DebitAccountHeadId)
                End If
            End If

            If x_backdatedentrytransfer.DebitAccountId.HasValue Then
                If x_backdatedentrytransfer.DebitAccountId.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("DebitAccountId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("DebitAccountId"), DbType.Int32, x_backdatedentrytransfer.DebitAccountId)
                End If
            End If

            If x_backdatedentrytransfer.CreditAccountHeadId.HasValue Then
                If x_backdatedentrytransfer.CreditAccountHeadId.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CreditAccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CreditAccountHeadId"), DbType.Int32, x_backdatedentrytransfer.CreditAccountHeadId)
                End If
            End If

            If x_backdatedentrytransfer.CreditAccountId.HasValue Then
                If x_backdatedentrytransfer.CreditAccountId.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CreditAccountId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CreditAccountId"), DbType.Int32, x_backdatedentrytransfer.CreditAccountId)
                End If
            End If

            ' No sentinel test here, matching the set clause for Remarks above.
            If x_backdatedentrytransfer.Remarks IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("Remarks"), DbType.String, x_backdatedentrytransfer.Remarks)
            End If

            If x_backdatedentrytransfer.PassedBy.HasValue Then
                If x_backdatedentrytransfer.PassedBy.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("PassedBy"), DbType.Int32, x_backdatedentrytransfer.PassedBy)
                End If
            End If

            If x_backdatedentrytransfer.CreatedBy.HasValue Then
                If x_backdatedentrytransfer.CreatedBy.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, x_backdatedentrytransfer.CreatedBy)
                End If
            End If

            If x_backdatedentrytransfer.CreatedOn.HasValue Then
                If x_backdatedentrytransfer.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_backdatedentrytransfer.CreatedOn)
                End If
            End If

            If x_backdatedentrytransfer.LastModifiedBy.HasValue Then
                If x_backdatedentrytransfer.LastModifiedBy.Value = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_backdatedentrytransfer.LastModifiedBy)
                End If
            End If

            If x_backdatedentrytransfer.LastModifiedOn.HasValue Then
                If x_backdatedentrytransfer.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_backdatedentrytransfer.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only on the key path, because under criteria there is no
            ' key placeholder to bind.
            If String.IsNullOrEmpty(criteria) Then
                ' The model's BackDatedEntryTransferId picks the row, so it must hold the key of
                ' the row to change. The other property values decide only which columns change.
                database.AddInParameter(command, database.BuildParameterName("BackDatedEntryTransferId"), DbType.Int32, x_backdatedentrytransfer.BackDatedEntryTransferId)
            End If

            Dim recordsAffected As Integer

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the rows affected. On the key path this is 1 for a
                    ' match and 0 when no row has that key; under criteria it can be any count.
                    recordsAffected = database.ExecuteNonQuery(command)
                Else
                    recordsAffected = database.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The same ownership rule as Insert: the connection is closed only when this call
                ' did not run inside a caller's transaction.
                If transaction Is Nothing Then
                    If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try

            Return recordsAffected

        End Function

#End Region

#Region " Delete Method(s) "


        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        Public Shared Function Delete(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer) As Integer

            ' Deletes the single row whose key matches the model's BackDatedEntryTransferId, on
            ' the default connection.
            Dim recordsAffected As Integer = Delete(x_backdatedentrytransfer, Nothing, Nothing, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        Public Shared Function Delete(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction) As Integer

            ' Key-based delete inside the caller's transaction.
            Dim recordsAffected As Integer = Delete(x_backdatedentrytransfer, Nothing, transaction, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Delete(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Key-based delete inside the caller's transaction, against a named connection string.
            Dim recordsAffected As Integer = Delete(x_backdatedentrytransfer, Nothing, transaction, connectionStringName)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to Delete.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            ' The criteria-only overloads pass Nothing as the model. The full overload reads the
            ' model only when criteria is empty, so these calls need a non-empty criteria string.
            Dim recordsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to Delete.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Criteria-based delete against a named connection string.
            Dim recordsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to Delete.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Criteria-based delete inside the caller's transaction.
            Dim recordsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return recordsAffected

        End Function

        ''' <summary>
        ''' Deletes a x_BackDatedEntryTransfer record from the underlying database.
        ''' </summary>
        ''' <param name="x_backdatedentrytransfer">A x_BackDatedEntryTransfer object.</param>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to Delete.</param>
        ''' <param name="transaction">A DbTransaction object.</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Delete(ByVal x_backdatedentrytransfer As x_BackDatedEntryTransfer, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim database As Database
            ' Connection resolution matches Insert and Update.
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from x_BackDatedEntryTransfer")

            ' With empty criteria, at most the one row with the model's key is removed. Otherwise
            ' the criteria text is used verbatim, and every row it matches is deleted.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where BackDatedEntryTransferId =  {0}", database.BuildParameterName("BackDatedEntryTransferId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            command = database.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' The model is read only on this path, for its key.
                database.AddInParameter(command, database.BuildParameterName("BackDatedEntryTransferId"), DbType.Int32, x_backdatedentrytransfer.BackDatedEntryTransferId)
            End If

            Dim recordsAffected As Integer

            Try
                If transaction Is Nothing Then
                    ' Returns the number of rows deleted, so 0 means nothing matched.
                    recordsAffected = database.ExecuteNonQuery(command)
                Else
                    recordsAffected = database.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only for non-transactional calls, as in Insert and
                ' Update.
                If transaction Is Nothing Then
                    If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try

            Return recordsAffected

        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' Selects records from the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="criteria">A criteria expressed as a string that will form the where clause of the sql statement used to select the records</param>
        ''' <param name="connectionStringName">Name of the database connection string.</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_BackDatedEntryTransfer)

            ' select * works because BuildList reads columns by name. Column order does not
            ' matter, but every column BuildList reads must exist in the table.
            Dim sqlCommand As String = "select * from x_BackDatedEntryTransfer"

            ' Criteria text is appended verbatim as the where clause. Null or empty criteria
            ' returns every row.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing

            Try
                ' Return BuildList(reader) reads every row into the list before the Finally block
                ' closes the reader, so the list stays usable after the reader is gone.
                reader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                ' reader is still Nothing if ExecuteReader threw, so both checks are needed before
                ' closing.
                If (Not reader Is Nothing) AndAlso (Not reader.IsClosed) Then reader.Close()
            End Try

        End Function

        ''' <summary>
        ''' Selects all records from the x_BackDatedEntryTransfer table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_BackDatedEntryTransfer)

            ' Every row, using the default connection string.
            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Selects all records from the x_BackDatedEntryTransfer table.
        ''' </summary>
        ''' <param name="criteria">A criteria expressed as a string that will form the 'where clause of the sql statement used to select the records</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_BackDatedEntryTransfer)

            ' Rows matching the criteria, using the default connection string.
            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' Selects a single record from the x_BackDatedEntryTransfer table.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal backdatedentrytransferid As Integer, ByVal connectionStringName As String) As x_BackDatedEntryTransfer

            ' The integer key is formatted into the criteria, so 42 gives
            ' "BackDatedEntryTransferId = 42". Because the parameter is an Integer, the text is
            ' always a plain number.
            Dim x_backdatedentrytransferList As List(Of x_BackDatedEntryTransfer) = Retrieve(String.Format("BackDatedEntryTransferId = {0}", backdatedentrytransferid), connectionStringName)
            ' When no row matches, the result is Nothing rather than an empty object. When several
            ' rows match, only the first one read is returned.
            If x_backdatedentrytransferList.Count = 0 Then
                Return Nothing
            End If
            Return x_backdatedentrytransferList(0)

        End Function

        ''' <summary>
        ''' Looks up by key using the default connection string.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal backdatedentrytransferid As Integer) As x_BackDatedEntryTransfer

            Return RetrieveByKey(backdatedentrytransferid, String.Empty)

        End Function

#End Region

#Region " Helper Method(s) "

        ''' <summary>
        ''' Reads rows until Read returns False and creates a new model object for each one. The
        ''' caller owns the reader and closes it afterwards.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_BackDatedEntryTransfer)

            Dim x_backdatedentrytransferList As New List(Of x_BackDatedEntryTransfer)
            Dim x_backdatedentrytransfer As x_BackDatedEntryTransfer

            While dataReader.Read()

                x_backdatedentrytransfer = New x_BackDatedEntryTransfer()

                ' A DBNull column is skipped, leaving the property at its freshly constructed
                ' value. To callers, a NULL column and a property that was never set look the
                ' same.
                If Not IsDBNull(dataReader("BackDatedEntryTransferId")) Then
                    x_backdatedentrytransfer.BackDatedEntryTransferId = CInt(dataReader("BackDatedEntryTransferId"))
                End If

                If Not IsDBNull(dataReader("TransactionDate")) Then
                    ' CDate, CDec, CInt and CStr convert the boxed provider values. A column
                    ' holding a type those conversions cannot handle throws InvalidCastException
                    ' and stops the whole list.
                    x_backdatedentrytransfer.TransactionDate = CDate(dataReader("TransactionDate"))
                End If

                If Not IsDBNull(dataReader("TransactionAmount")) Then
                    x_backdatedentrytransfer.TransactionAmount = CDec(dataReader("TransactionAmount"))
                End If

                If Not IsDBNull(dataReader("DebitAccountHeadId")) Then
                    x_backdatedentrytransfer.DebitAccountHeadId = CInt(dataReader("DebitAccountHeadId"))
                End If

                If Not IsDBNull(dataReader("DebitAccountId")) Then
                    x_backdatedentrytransfer.DebitAccountId = CInt(dataReader("DebitAccountId"))
                End If

                If Not IsDBNull(dataReader("CreditAccountHeadId")) Then
                    x_backdatedentrytransfer.CreditAccountHeadId = CInt(dataReader("CreditAccountHeadId"))
                End If

                If Not IsDBNull(dataReader("CreditAccountId")) Then
                    x_backdatedentrytransfer.CreditAccountId = CInt(dataReader("CreditAccountId"))
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    x_backdatedentrytransfer.Remarks = CStr(dataReader("Remarks"))
                End If

                If Not IsDBNull(dataReader("PassedBy")) Then
                    x_backdatedentrytransfer.PassedBy = CInt(dataReader("PassedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_backdatedentrytransfer.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_backdatedentrytransfer.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_backdatedentrytransfer.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_backdatedentrytransfer.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                ' Each object is added only after all its columns are copied, so the list never
                ' holds a half-filled record.
                x_backdatedentrytransferList.Add(x_backdatedentrytransfer)

            End While

            Return x_backdatedentrytransferList

        End Function

        ''' <summary>
        ''' Builds one model object per DataRow by matching each public property name to a column of
        ''' the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_BackDatedEntryTransfer)
            ' Zero rows returns Nothing rather than an empty list, so callers must check for
            ' Nothing before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_backdatedentrytransferList As New List(Of x_BackDatedEntryTransfer)
            Dim x_backdatedentrytransfer As New x_BackDatedEntryTransfer
            ' Properties are read once from a throwaway instance and reused for every row.
            Dim properties As System.Reflection.PropertyInfo() = x_backdatedentrytransfer.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                Dim dr As DataRow
                dr = dt.Rows(i)
                x_backdatedentrytransfer = New x_BackDatedEntryTransfer()
                ' Every public property must have a same-named column, because dr(name) throws
                ' ArgumentException for a column the table lacks.
                For Each [property] As System.Reflection.PropertyInfo In properties
                    If dr([property].Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing, which leaves a Nullable property without a
                        ' value.
                        [property].SetValue(x_backdatedentrytransfer, Nothing, Nothing)
                    Else
                        ' Values are assigned without conversion, so each column's type must fit
                        ' the property. For example, an Int32 column fits an Integer? property,
                        ' but an Int64 column does not.
                        [property].SetValue(x_backdatedentrytransfer, dr([property].Name), Nothing)
                    End If
                Next
                x_backdatedentrytransferList.Add(x_backdatedentrytransfer)
            Next
            x_backdatedentrytransfer = Nothing
            properties = Nothing

            Return x_backdatedentrytransferList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per list item.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_backdatedentrytransferList As List(Of x_BackDatedEntryTransfer)) As DataTable
            ' An empty list returns Nothing rather than an empty table.
            If x_backdatedentrytransferList.Count = 0 Then
                Return Nothing
            End If
            ' The first item's properties define the columns, and they are reused for every item.
            Dim properties As System.Reflection.PropertyInfo() = x_backdatedentrytransferList(0).GetType().GetProperties()
            Dim table = New DataTable()
            For i As Integer = 0 To properties.Length - 1 Step 1
                Dim [property] As System.Reflection.PropertyInfo = properties(i)
                ' DataColumn does not accept Nullable types, so the type argument is cut out of
                ' the type's name. For example, "System.Nullable`1[System.Int32]" becomes
                ' "[System.Int32]" from the first "[", then "System.Int32" once the brackets are
                ' removed. That name is resolved with ignoreCase True and throwOnError False.
                If [property].PropertyType.IsGenericType Then
                    table.Columns.Add(New DataColumn([property].Name, System.Type.GetType(([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
                Else
                    ' Non-generic property types, such as String, are used as the column type
                    ' directly.
                    table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            For i As Integer = 0 To x_backdatedentrytransferList.Count - 1 Step 1
                Dim x_backdatedentrytransfer As x_BackDatedEntryTransfer = x_backdatedentrytransferList(i)
                ' NewRow creates a row with the table's columns. The row is added to the table
                ' only after every property has been copied in.
                Dim dr = table.NewRow()
                For j As Integer = 0 To properties.Length - 1 Step 1
                    Dim [property] = properties(j)
                    ' A Nothing value, including a Nullable without a value, is stored as
                    ' DBNull.Value. Other values are stored as read.
                    If [property].GetValue(x_backdatedentrytransfer, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(x_backdatedentrytransfer, Nothing)
                    End If
                Next
                table.Rows.Add(dr)
            Next
            properties = Nothing
            ' The table has the same row order as the list.
            Return table
        End Function
#End Region


    End Class
End Namespace
