#Region "Imports"
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer

''' <summary>
''' The DataAccessLayer class for underlying table/view 'x_DeletedTransaction'.
''' </summary>
Public Class x_DeletedTransactionDalc

#Region "Insert Methods"

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store.. 
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param> 
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction)
        ' Declaring an Integer as Nothing gives it 0 in Visual Basic. The variable only receives
        ' the new key from the full Insert, and this overload then drops it, so callers of this
        ' form never see the generated key.
        Dim DeletedTransactionId As Integer = Nothing
        ' Passes no transaction and an empty connection name, so the full overload uses the
        ' configured default connection and runs the insert on its own, outside any caller
        ' transaction.
        Insert(x_deletedtransaction, Nothing, String.Empty, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal connectionStringName As String)
        Dim DeletedTransactionId As Integer = Nothing
        ' Same as the parameterless form, except the named connection is used. The generated key
        ' lands in a local and is dropped when this overload returns.
        Insert(x_deletedtransaction, Nothing, connectionStringName, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store and returns the new primary key.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param>
    ''' <param name="DeletedTransactionId">The primary key field from the table.</param>
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByRef DeletedTransactionId As Integer)
        ' The caller's ByRef variable goes straight through to the full overload, so the key from
        ' scope_identity is written back into it once the insert succeeds.
        Insert(x_deletedtransaction, Nothing, String.Empty, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store using the connection string
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param>
    ''' <param name="DeletedTransactionId">The primary key field from the table.</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal connectionStringName As String, ByRef DeletedTransactionId As Integer)
        ' Combines a caller-chosen connection name with the key being returned by reference. An
        ' empty name still falls back to the configured default inside the full overload.
        Insert(x_deletedtransaction, Nothing, connectionStringName, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store using a database transaction.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="DeletedTransactionId">The primary key field from the table.</param>
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction, ByRef DeletedTransactionId As Integer)
        ' When the transaction is supplied, the full overload runs the insert on that
        ' transaction's connection and leaves that connection open, so the caller still owns
        ' commit, rollback and closing.
        Insert(x_deletedtransaction, transaction, String.Empty, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store using the transaction object and connection string
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim DeletedTransactionId As Integer = Nothing
        ' The insert joins the caller's transaction, but the generated key is kept only in this
        ' local and is not returned.
        Insert(x_deletedtransaction, transaction, connectionStringName, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store using a database transaction.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param> 
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction)
        Dim DeletedTransactionId As Integer = Nothing
        ' Inserts inside the given transaction on the default connection name. The new key is
        ' dropped here, as in the other overloads without a ByRef key.
        Insert(x_deletedtransaction, transaction, String.Empty, DeletedTransactionId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the 'x_DeletedTransaction' table in a data store using the connectionstring and transaction objects. 
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to insert.</param>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="connectionStringName">Connection String</param>
    ''' <param name="DeletedTransactionId">The primary key field from the table.</param>
    Public Shared Sub Insert(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DeletedTransactionId As Integer)
        ' Every Insert overload ends here, and both Nothing and an empty string select the
        ' connection name from the shared configuration, so an explicit name only matters when it
        ' is non-empty.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            connectionStringName = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName
        End If
        ' The Enterprise Library factory turns the name into a provider-specific Database object,
        ' which then supplies parameter naming and the execute methods used below.
        Dim db As Database = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim params As Object
        Dim sqlCommand As StringBuilder = New StringBuilder
        sqlCommand.Append("insert into x_DeletedTransaction(")
        ' The column list and the placeholder list that follows must stay in the same order, one
        ' for one. There are 24 columns. DeletedTransactionId is left out because the database
        ' generates it, and the batch reads it back at the end.
        sqlCommand.Append("[TransactionId], [AccountId], [TokenNumber], [TransactionDate], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [Remarks], [EnteredBy], [UserName], [PassFlag], [ContraTransactionNumber], [ChequeNumber], [ChequeDate], [ChequePaidTo], [OrgElementId], [AccountHeadId], [CashierId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [slipnumber]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName gives the provider's form of the name, for example @TransactionId on
        ' SQL Server. The same call is repeated when each parameter is added, so the placeholder
        ' and the parameter always match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("TransactionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TokenNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ModeOfTransactionCode"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDescriptionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("UserName"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ContraTransactionNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ChequeNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ChequeDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ChequePaidTo"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CashierId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("slipnumber"))
        sqlCommand.Append(")")
        ' Putting scope_identity in the same batch returns the identity value created by this
        ' insert's own scope, which ExecuteScalar then reads as the single result.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Each nullable property is copied into the shared Object variable. A missing value
        ' becomes DBNull, so the column is stored as NULL rather than being left out of the
        ' statement.
        If (x_deletedtransaction.TransactionId.HasValue) Then
            params = x_deletedtransaction.TransactionId
        Else
            params = DBNull.Value
        End If
        ' Unlike Update, Insert sends Int32.MinValue as an ordinary number. For integer fields,
        ' only an unset nullable becomes NULL here.
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionId"), DbType.Int32, params)
        If (x_deletedtransaction.AccountId.HasValue) Then
            params = x_deletedtransaction.AccountId
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, params)
        If (x_deletedtransaction.TokenNumber.HasValue) Then
            params = x_deletedtransaction.TokenNumber
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TokenNumber"), DbType.Int32, params)
        ' Dates get an extra test. A TransactionDate that holds DateTime.MinValue is stored as
        ' NULL just like an unset one, while any other date, such as the first of a month, is sent
        ' unchanged.
        If (x_deletedtransaction.TransactionDate.HasValue AndAlso x_deletedtransaction.TransactionDate.Value <> DateTime.MinValue) Then
            params = x_deletedtransaction.TransactionDate
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, params)
        If (x_deletedtransaction.TransactionType.HasValue) Then
            params = x_deletedtransaction.TransactionType
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, params)
        If (x_deletedtransaction.TransactionAmount.HasValue) Then
            params = x_deletedtransaction.TransactionAmount
        Else
            params = DBNull.Value
        End If
        ' TransactionAmount follows the integer rule, not the date rule: Decimal.MinValue is sent
        ' as is, and only an unset amount becomes NULL.
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, params)
        If (x_deletedtransaction.ModeOfTransactionCode.HasValue) Then
            params = x_deletedtransaction.ModeOfTransactionCode
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, params)
        If (x_deletedtransaction.TransactionDescriptionId.HasValue) Then
            params = x_deletedtransaction.TransactionDescriptionId
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, params)
        ' Reference-typed strings are tested against Nothing instead of HasValue. Nothing becomes
        ' NULL, but an empty string is kept and stored as an empty string.
        If (Not x_deletedtransaction.Remarks Is Nothing) Then
            params = x_deletedtransaction.Remarks
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, params)
        If (x_deletedtransaction.EnteredBy.HasValue) Then
            params = x_deletedtransaction.EnteredBy
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, params)
        If (Not x_deletedtransaction.UserName Is Nothing) Then
            params = x_deletedtransaction.UserName
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("UserName"), DbType.String, params)
        If (x_deletedtransaction.PassFlag.HasValue) Then
            params = x_deletedtransaction.PassFlag
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, params)
        If (x_deletedtransaction.ContraTransactionNumber.HasValue) Then
            params = x_deletedtransaction.ContraTransactionNumber
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ContraTransactionNumber"), DbType.Int32, params)
        If (Not x_deletedtransaction.ChequeNumber Is Nothing) Then
            params = x_deletedtransaction.ChequeNumber
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeNumber"), DbType.String, params)
        ' ChequeDate uses the same MinValue-to-NULL rule as TransactionDate, so all four date
        ' columns in this insert treat DateTime.MinValue as no date.
        If (x_deletedtransaction.ChequeDate.HasValue AndAlso x_deletedtransaction.ChequeDate.Value <> DateTime.MinValue) Then
            params = x_deletedtransaction.ChequeDate
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDate"), DbType.DateTime, params)
        If (Not x_deletedtransaction.ChequePaidTo Is Nothing) Then
            params = x_deletedtransaction.ChequePaidTo
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequePaidTo"), DbType.String, params)
        If (x_deletedtransaction.OrgElementId.HasValue) Then
            params = x_deletedtransaction.OrgElementId
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, params)
        If (x_deletedtransaction.AccountHeadId.HasValue) Then
            params = x_deletedtransaction.AccountHeadId
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, params)
        If (x_deletedtransaction.CashierId.HasValue) Then
            params = x_deletedtransaction.CashierId
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, params)
        If (x_deletedtransaction.CreatedBy.HasValue) Then
            params = x_deletedtransaction.CreatedBy
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, params)
        If (x_deletedtransaction.CreatedOn.HasValue AndAlso x_deletedtransaction.CreatedOn.Value <> DateTime.MinValue) Then
            params = x_deletedtransaction.CreatedOn
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)
        If (x_deletedtransaction.LastModifiedBy.HasValue) Then
            params = x_deletedtransaction.LastModifiedBy
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, params)
        If (x_deletedtransaction.LastModifiedOn.HasValue AndAlso x_deletedtransaction.LastModifiedOn.Value <> DateTime.MinValue) Then
            params = x_deletedtransaction.LastModifiedOn
        Else
            params = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)
        If (x_deletedtransaction.slipnumber.HasValue) Then
            params = x_deletedtransaction.slipnumber
        Else
            params = DBNull.Value
        End If
        ' This is the last of the 24 parameters, matching the last column in the column list.
        ' Adding or removing a column means changing both the column list and this parameter
        ' block.
        db.AddInParameter(dbCommand, db.BuildParameterName("slipnumber"), DbType.Int32, params)
        Try
            ' With no transaction, the Database object runs the command on a connection of its
            ' own. Otherwise the command runs on the transaction's connection so that it can be
            ' committed or rolled back with the caller's other work.
            If (transaction Is Nothing) Then
                ' scope_identity yields a decimal numeric value, and CInt narrows it to Integer,
                ' so a returned 1057 becomes 1057. If the batch produced no identity, the scalar
                ' would be DBNull and CInt would throw.
                DeletedTransactionId = CInt(db.ExecuteScalar(dbCommand))
            Else
                DeletedTransactionId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it: no transaction was
            ' given, and the command still holds an open connection. A caller's transaction
            ' connection is never touched.
            If ((transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to update.</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction) As Integer
        Dim criteria As String = Nothing
        ' A Nothing criteria makes the full Update match on the model's DeletedTransactionId,
        ' using the default connection and no transaction.
        Return Update(x_deletedtransaction, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store using the database transaction.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to update.</param>
    ''' <param name="transaction">Transaction Object.</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction) As Integer
        Dim criteria As String = Nothing
        ' The update is keyed by DeletedTransactionId and runs inside the given transaction on the
        ' default connection name.
        Return Update(x_deletedtransaction, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store using the transaction and connection string.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to update.</param>
    ''' <param name="transaction">Transaction Object.</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim criteria As String = Nothing
        ' The update is keyed by DeletedTransactionId and uses both the caller's transaction and
        ' the named connection. An empty name still falls back to the configured default.
        Return Update(x_deletedtransaction, criteria, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store according to the specified criteria.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to update.</param>
    ''' <param name="criteria">The criteria to apply.</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal criteria As String) As Integer
        ' A non-empty criteria replaces the key match, so every row it selects receives the same
        ' SET values. An empty or Nothing criteria falls back to matching on the model's key.
        Return Update(x_deletedtransaction, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store according to the specified criteria using connection string.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model Object to update.</param>
    ''' <param name="criteria">Criteria to apply.</param>
    ''' <param name="connectionStringName">Connection String Name</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Uses the caller's criteria on a named connection without a transaction. The return value
        ' is the number of rows the statement changed.
        Return Update(x_deletedtransaction, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store according to the specified criteria using a database transaction.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model object.</param>
    ''' <param name="criteria">Criteria to apply</param>
    ''' <param name="transaction">Transaction Object</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Uses the caller's criteria inside a transaction on the default connection name.
        Return Update(x_deletedtransaction, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the 'x_DeletedTransaction' table in a data store according to the specified criteria using a database transaction and connection string.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model object.</param>
    ''' <param name="criteria">Criteria to apply</param>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="connectionStringName">Connection String Name</param>
    Public Shared Function Update(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Every Update overload ends here, so the connection-name fallback and the statement
        ' building below apply to all of them.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            connectionStringName = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName
        End If
        Dim db As Database = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder

        ' The SET list is built only from properties that hold a value. Any property left unset
        ' keeps its current column value, which gives a partial update driven by which model
        ' fields are filled in.
        If (x_deletedtransaction.TransactionId.HasValue) Then
            ' A comma goes in only when something is already in the builder, so the first
            ' assignment has no leading separator. For example, with AccountId and Remarks set,
            ' the result is "AccountId = @AccountId, Remarks = @Remarks".
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionId = {0}", db.BuildParameterName("TransactionId"))
        End If

        If (x_deletedtransaction.AccountId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If

        If (x_deletedtransaction.TokenNumber.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TokenNumber = {0}", db.BuildParameterName("TokenNumber"))
        End If

        ' A date that holds DateTime.MinValue still counts as set here. It enters the SET list,
        ' and the parameter block below turns it into NULL.
        If (x_deletedtransaction.TransactionDate.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If

        If (x_deletedtransaction.TransactionType.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
        End If

        If (x_deletedtransaction.TransactionAmount.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
        End If

        If (x_deletedtransaction.ModeOfTransactionCode.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ModeOfTransactionCode = {0}", db.BuildParameterName("ModeOfTransactionCode"))
        End If

        If (x_deletedtransaction.TransactionDescriptionId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
        End If

        ' String properties have no sentinel. Nothing leaves the column unchanged, so this method
        ' cannot set Remarks, UserName, ChequeNumber or ChequePaidTo to NULL. An empty string is
        ' written as an empty string.
        If (Not x_deletedtransaction.Remarks Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If (x_deletedtransaction.EnteredBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If

        If (Not x_deletedtransaction.UserName Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("UserName = {0}", db.BuildParameterName("UserName"))
        End If

        If (x_deletedtransaction.PassFlag.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If

        If (x_deletedtransaction.ContraTransactionNumber.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ContraTransactionNumber = {0}", db.BuildParameterName("ContraTransactionNumber"))
        End If

        If (Not x_deletedtransaction.ChequeNumber Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ChequeNumber = {0}", db.BuildParameterName("ChequeNumber"))
        End If

        If (x_deletedtransaction.ChequeDate.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ChequeDate = {0}", db.BuildParameterName("ChequeDate"))
        End If

        If (Not x_deletedtransaction.ChequePaidTo Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ChequePaidTo = {0}", db.BuildParameterName("ChequePaidTo"))
        End If

        If (x_deletedtransaction.OrgElementId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If

        If (x_deletedtransaction.AccountHeadId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If

        If (x_deletedtransaction.CashierId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CashierId = {0}", db.BuildParameterName("CashierId"))
        End If

        If (x_deletedtransaction.CreatedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If (x_deletedtransaction.CreatedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If (x_deletedtransaction.LastModifiedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If (x_deletedtransaction.LastModifiedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If (x_deletedtransaction.slipnumber.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("slipnumber = {0}", db.BuildParameterName("slipnumber"))
        End If

        ' When no property is set, the method returns 0 without running any statement. This test
        ' must come before the WHERE clause and the UPDATE prefix are added, because after that
        ' the builder is never empty.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' An empty or Nothing criteria matches the single row whose key is the model's
        ' DeletedTransactionId. The key column is never part of the SET list, so updates cannot
        ' change it.
        If (String.IsNullOrEmpty(criteria)) Then

            sqlCommand.AppendFormat("  where  DeletedTransactionId = {0}", db.BuildParameterName("DeletedTransactionId"))
        Else
            ' The criteria text is appended as raw SQL after the keyword and is not parameterised.
            ' Any values inside it must already be valid SQL literals, and the statement may match
            ' many rows.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix goes in at position 0 only now, after the SET list and WHERE clause
        ' are built. This lets the length check above tell whether any field was set.
        sqlCommand.Insert(0, "update x_DeletedTransaction set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        ' Each parameter is guarded by exactly the same condition as its SET clause, so every
        ' placeholder in the statement gets one parameter and no extra ones are added. Changing
        ' one of the two conditions means changing the other.
        If (x_deletedtransaction.TransactionId.HasValue) Then

            ' Int32.MinValue works as a request to clear the column. A TransactionId of
            ' Int32.MinValue writes NULL, while an unset TransactionId leaves the column as it is.
            ' Any other number, such as 42, is written directly.
            If x_deletedtransaction.TransactionId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionId"), DbType.Int32, x_deletedtransaction.TransactionId)
            End If

        End If

        If (x_deletedtransaction.AccountId.HasValue) Then

            If x_deletedtransaction.AccountId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_deletedtransaction.AccountId)
            End If

        End If

        If (x_deletedtransaction.TokenNumber.HasValue) Then

            If x_deletedtransaction.TokenNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TokenNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TokenNumber"), DbType.Int32, x_deletedtransaction.TokenNumber)
            End If

        End If

        If (x_deletedtransaction.TransactionDate.HasValue) Then

            ' For dates, DateTime.MinValue is the clear-to-NULL sentinel. Any other date is
            ' written as given.
            If x_deletedtransaction.TransactionDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_deletedtransaction.TransactionDate)
            End If

        End If

        If (x_deletedtransaction.TransactionType.HasValue) Then

            If x_deletedtransaction.TransactionType.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_deletedtransaction.TransactionType)
            End If

        End If

        If (x_deletedtransaction.TransactionAmount.HasValue) Then

            ' Decimal.MinValue is the sentinel for clearing TransactionAmount. Insert does not
            ' treat this value specially, so the same model value gives NULL on update but is
            ' stored as a number on insert.
            If x_deletedtransaction.TransactionAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_deletedtransaction.TransactionAmount)
            End If

        End If

        If (x_deletedtransaction.ModeOfTransactionCode.HasValue) Then

            If x_deletedtransaction.ModeOfTransactionCode.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_deletedtransaction.ModeOfTransactionCode)
            End If

        End If

        If (x_deletedtransaction.TransactionDescriptionId.HasValue) Then

            If x_deletedtransaction.TransactionDescriptionId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_deletedtransaction.TransactionDescriptionId)
            End If

        End If

        ' No sentinel check is made for strings. A non-Nothing Remarks is written as is, including
        ' an empty string.
        If (Not x_deletedtransaction.Remarks Is Nothing) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_deletedtransaction.Remarks)
        End If

        If (x_deletedtransaction.EnteredBy.HasValue) Then

            If x_deletedtransaction.EnteredBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_deletedtransaction.EnteredBy)
            End If

        End If

        If (Not x_deletedtransaction.UserName Is Nothing) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("UserName"), DbType.String, x_deletedtransaction.UserName)
        End If

        If (x_deletedtransaction.PassFlag.HasValue) Then

            If x_deletedtransaction.PassFlag.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, x_deletedtransaction.PassFlag)
            End If

        End If

        If (x_deletedtransaction.ContraTransactionNumber.HasValue) Then

            If x_deletedtransaction.ContraTransactionNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ContraTransactionNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ContraTransactionNumber"), DbType.Int32, x_deletedtransaction.ContraTransactionNumber)
            End If

        End If

        If (Not x_deletedtransaction.ChequeNumber Is Nothing) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeNumber"), DbType.String, x_deletedtransaction.ChequeNumber)
        End If

        If (x_deletedtransaction.ChequeDate.HasValue) Then

            If x_deletedtransaction.ChequeDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDate"), DbType.DateTime, x_deletedtransaction.ChequeDate)
            End If

        End If

        If (Not x_deletedtransaction.ChequePaidTo Is Nothing) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("ChequePaidTo"), DbType.String, x_deletedtransaction.ChequePaidTo)
        End If

        If (x_deletedtransaction.OrgElementId.HasValue) Then

            If x_deletedtransaction.OrgElementId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_deletedtransaction.OrgElementId)
            End If

        End If

        If (x_deletedtransaction.AccountHeadId.HasValue) Then

            If x_deletedtransaction.AccountHeadId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_deletedtransaction.AccountHeadId)
            End If

        End If

        If (x_deletedtransaction.CashierId.HasValue) Then

            If x_deletedtransaction.CashierId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, x_deletedtransaction.CashierId)
            End If

        End If

        If (x_deletedtransaction.CreatedBy.HasValue) Then

            If x_deletedtransaction.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_deletedtransaction.CreatedBy)
            End If

        End If

        If (x_deletedtransaction.CreatedOn.HasValue) Then

            If x_deletedtransaction.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_deletedtransaction.CreatedOn)
            End If

        End If

        If (x_deletedtransaction.LastModifiedBy.HasValue) Then

            If x_deletedtransaction.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_deletedtransaction.LastModifiedBy)
            End If

        End If

        If (x_deletedtransaction.LastModifiedOn.HasValue) Then

            If x_deletedtransaction.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_deletedtransaction.LastModifiedOn)
            End If

        End If

        If (x_deletedtransaction.slipnumber.HasValue) Then

            If x_deletedtransaction.slipnumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("slipnumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("slipnumber"), DbType.Int32, x_deletedtransaction.slipnumber)
            End If

        End If

        ' The key parameter is added under the same test that chose the key-based WHERE clause.
        ' With a criteria, the statement has no DeletedTransactionId placeholder and no parameter
        ' for it.
        If (String.IsNullOrEmpty(criteria)) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("DeletedTransactionId"), DbType.Int32, x_deletedtransaction.DeletedTransactionId)
        End If

        Try
            If (transaction Is Nothing) Then
                ' ExecuteNonQuery returns the number of rows the UPDATE affected. With the key
                ' form this is 1 when the row exists and 0 when it does not.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no transaction was passed and the
            ' command still holds an open connection.
            If ((transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This method deletes a record from the 'x_DeletedTransaction' table in a data store.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model object to delete.</param>
    Public Shared Function Delete(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction) As Integer
        Dim criteria As String = Nothing
        ' Deletes the single row whose key is the model's DeletedTransactionId, on the default
        ' connection and outside any transaction.
        Return Delete(x_deletedtransaction, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record from the 'x_DeletedTransaction' table in a data store using the transaction.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model object to delete.</param>
    ''' <param name="transaction">Transaction Object</param>
    Public Shared Function Delete(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction) As Integer
        Dim criteria As String = Nothing
        ' Deletes by the model's key inside the caller's transaction, so the row is removed only
        ' if that transaction is committed.
        Return Delete(x_deletedtransaction, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record from the 'x_DeletedTransaction' table in a data store using the connecctionstring and transaction.
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model object to delete.</param>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Function Delete(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim criteria As String = Nothing
        ' Deletes by key with both a transaction and a connection name. An empty name falls back
        ' to the configured default.
        Return Delete(x_deletedtransaction, criteria, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records from the 'x_DeletedTransaction' table according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria to apply</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' These criteria-only forms pass Nothing for the model, so the criteria must be non-empty.
        ' If it is empty, the full overload takes the key path and fails when it reads
        ' DeletedTransactionId from the Nothing model.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records from the 'x_DeletedTransaction' table according to a specified criteria and connection string.
    ''' </summary>
    ''' <param name="criteria">Criteria to apply</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Deletes every row matched by the raw criteria text on the named connection and returns
        ' how many rows were removed.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records from the 'x_DeletedTransaction' table according to a specified criteria using transaction
    ''' </summary>
    ''' <param name="criteria">Criteria to apply</param>
    ''' <param name="transaction">Transaction Object</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Deletes the rows matched by the criteria inside the caller's transaction, on the default
        ' connection name.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records from the 'x_DeletedTransaction' table according to a specified criteria using transaction and connection string
    ''' </summary>
    ''' <param name="x_deletedtransaction">Model object to delete when no criteria is given.</param>
    ''' <param name="criteria">Criteria to apply</param>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="connectionStringName">Connection String</param>
    Public Shared Function Delete(ByVal x_deletedtransaction As Pelravia.Bank.Model.x_DeletedTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Every Delete overload ends here, so the connection-name fallback applies to all of them.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            connectionStringName = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName
        End If
        Dim db As Database = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder
        sqlCommand.AppendFormat("delete from x_DeletedTransaction")
        ' The same empty-criteria test picks the WHERE clause here and decides whether the key
        ' parameter is added below. The two tests must stay identical.
        If (String.IsNullOrEmpty(criteria)) Then

            sqlCommand.AppendFormat(" where DeletedTransactionId =  {0}", db.BuildParameterName("DeletedTransactionId"))
        Else
            ' The criteria is raw SQL text, so it can match many rows, or all of them if it is
            ' always true.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If (String.IsNullOrEmpty(criteria)) Then

            ' This line is reached only when criteria is empty. The model must therefore be
            ' non-Nothing here, and its key picks the one row to delete.
            db.AddInParameter(dbCommand, db.BuildParameterName("DeletedTransactionId"), DbType.Int32, x_deletedtransaction.DeletedTransactionId)
        End If

        Try
            If (transaction Is Nothing) Then
                ' The return value is the number of deleted rows from ExecuteNonQuery: 0 when
                ' nothing matched and 1 for a key match on an existing row.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' passed. A connection bound to a transaction stays open for the caller.
            If ((transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Select (Retrieve) Methods"

    ''' <summary>
    ''' This method gets a list of 'Pelravia.Bank.Model.x_DeletedTransaction' objects from the 'x_DeletedTransaction' table in the store according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to apply.</param>
    ''' <returns>A list of 'Pelravia.Bank.Model.x_DeletedTransaction' objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_DeletedTransaction)

        ' Selecting every column by star works because BuildList reads the columns by name, not by
        ' position.
        Dim strSql As String = "select * from x_DeletedTransaction"
        If (Not String.IsNullOrEmpty(criteria)) Then
            ' The criteria is concatenated as raw SQL after "where". An empty or Nothing criteria
            ' returns the whole table.
            strSql = strSql & " where " & criteria
        End If
        ' As in the write methods, an empty name selects the configured default connection.
        ' Retrieve has no transaction parameter, so reads always run outside any caller
        ' transaction.
        If (String.IsNullOrEmpty(connectionStringName)) Then

            connectionStringName = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName
        End If
        Dim db As Database = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dr As DbDataReader = Nothing
        Try

            ' The Enterprise Library call returns an IDataReader, which is cast to DbDataReader so
            ' that BuildList can use its typed members.
            dr = CType(db.ExecuteReader(System.Data.CommandType.Text, strSql), DbDataReader)
            ' BuildList reads the rows to the end before returning, so the list is complete before
            ' the Finally block closes the reader.
            Return BuildList(dr)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed only when it was created and is still open. If ExecuteReader
            ' itself throws, dr stays Nothing and the close is skipped.
            If ((Not dr Is Nothing) AndAlso (Not dr.IsClosed)) Then
                dr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method gets a list of all 'Pelravia.Bank.Model.x_DeletedTransaction' objects from the 'x_DeletedTransaction' table in the store.
    ''' </summary>
    ''' <returns>A list of 'Pelravia.Bank.Model.x_DeletedTransaction' objects.</returns>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_DeletedTransaction)
        ' Empty criteria and an empty connection name make this return every row from the default
        ' connection.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method gets a list of 'Pelravia.Bank.Model.x_DeletedTransaction' objects from the 'x_DeletedTransaction' table in the store according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to apply.</param>
    ''' <returns>A list of 'Pelravia.Bank.Model.x_DeletedTransaction' objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_DeletedTransaction)
        ' Applies the raw criteria on the default connection. When nothing matches, the result is
        ' an empty list, not Nothing.
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' This method gets a object of 'Pelravia.Bank.Model.x_DeletedTransaction' from the 'x_DeletedTransaction' table in the store for primary key(s).
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal deletedtransactionid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_DeletedTransaction

        ' The integer key is formatted into the criteria text, so a key of 42 gives
        ' "DeletedTransactionId = 42" and a key of -3 gives "DeletedTransactionId = -3". Only
        ' integer digits reach the SQL.
        Dim objList As List(Of Pelravia.Bank.Model.x_DeletedTransaction) = Retrieve(String.Format("DeletedTransactionId = {0}", deletedtransactionid), connectionStringName)

        ' Returns Nothing when no row has the key. Otherwise the first row is returned, and any
        ' further rows from the query are ignored.
        If objList.Count = 0 Then
            Return Nothing

        Else
            Return objList(0)

        End If
    End Function

    ''' <summary>
    ''' This method gets a object of 'Pelravia.Bank.Model.x_DeletedTransaction' from the 'x_DeletedTransaction' table in the store for primary key(s).
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal deletedtransactionid As Integer) As Pelravia.Bank.Model.x_DeletedTransaction

        ' Looks up the key on the default connection.
        Return RetrieveByKey(deletedtransactionid, String.Empty)
    End Function

    ''' <summary>
    ''' This method reads the 'x_DeletedTransaction' rows from the data reader into 'Pelravia.Bank.Model.x_DeletedTransaction' objects.
    ''' </summary>
    ''' <returns>
    ''' This method returns a list of objects of 'Pelravia.Bank.Model.x_DeletedTransaction' type.
    ''' </returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_DeletedTransaction)

        ' The list starts empty and grows one model per row, so a reader with no rows gives an
        ' empty list rather than Nothing.
        Dim objList As New List(Of Pelravia.Bank.Model.x_DeletedTransaction)

        ' Read moves through the rows forward only. Each pass builds a new model so that no state
        ' is shared between rows.
        While dataReader.Read()
            Dim x_deletedtransaction As New Pelravia.Bank.Model.x_DeletedTransaction

            ' Each column is looked up by name. A column missing from the result set makes the
            ' indexer throw. A DBNull value is skipped, which leaves the model's property at its
            ' default, typically unset for a nullable field.
            If (Not IsDBNull(dataReader("DeletedTransactionId"))) Then
                x_deletedtransaction.DeletedTransactionId = CType(dataReader("DeletedTransactionId"), Integer)
            End If

            If (Not IsDBNull(dataReader("TransactionId"))) Then
                x_deletedtransaction.TransactionId = CType(dataReader("TransactionId"), Integer)
            End If

            If (Not IsDBNull(dataReader("AccountId"))) Then
                x_deletedtransaction.AccountId = CType(dataReader("AccountId"), Integer)
            End If

            If (Not IsDBNull(dataReader("TokenNumber"))) Then
                x_deletedtransaction.TokenNumber = CType(dataReader("TokenNumber"), Integer)
            End If

            ' Date columns are converted with CType to Date and assigned to the model's date
            ' property. No MinValue rule is applied on read, so a stored value comes back exactly
            ' as it was.
            If (Not IsDBNull(dataReader("TransactionDate"))) Then
                x_deletedtransaction.TransactionDate = CType(dataReader("TransactionDate"), Date)
            End If

            If (Not IsDBNull(dataReader("TransactionType"))) Then
                x_deletedtransaction.TransactionType = CType(dataReader("TransactionType"), Integer)
            End If

            ' TransactionAmount is read as Decimal, matching the DbType.Decimal that the write
            ' methods use for this column.
            If (Not IsDBNull(dataReader("TransactionAmount"))) Then
                x_deletedtransaction.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)
            End If

            If (Not IsDBNull(dataReader("ModeOfTransactionCode"))) Then
                x_deletedtransaction.ModeOfTransactionCode = CType(dataReader("ModeOfTransactionCode"), Integer)
            End If

            If (Not IsDBNull(dataReader("TransactionDescriptionId"))) Then
                x_deletedtransaction.TransactionDescriptionId = CType(dataReader("TransactionDescriptionId"), Integer)
            End If

            ' Strings are read only when not DBNull. A NULL Remarks therefore leaves the property
            ' at its default rather than an empty string.
            If (Not IsDBNull(dataReader("Remarks"))) Then
                x_deletedtransaction.Remarks = CType(dataReader("Remarks"), String)
            End If

            If (Not IsDBNull(dataReader("EnteredBy"))) Then
                x_deletedtransaction.EnteredBy = CType(dataReader("EnteredBy"), Integer)
            End If

            If (Not IsDBNull(dataReader("UserName"))) Then
                x_deletedtransaction.UserName = CType(dataReader("UserName"), String)
            End If

            If (Not IsDBNull(dataReader("PassFlag"))) Then
                x_deletedtransaction.PassFlag = CType(dataReader("PassFlag"), Integer)
            End If

            If (Not IsDBNull(dataReader("ContraTransactionNumber"))) Then
                x_deletedtransaction.ContraTransactionNumber = CType(dataReader("ContraTransactionNumber"), Integer)
            End If

            If (Not IsDBNull(dataReader("ChequeNumber"))) Then
                x_deletedtransaction.ChequeNumber = CType(dataReader("ChequeNumber"), String)
            End If

            If (Not IsDBNull(dataReader("ChequeDate"))) Then
                x_deletedtransaction.ChequeDate = CType(dataReader("ChequeDate"), Date)
            End If

            If (Not IsDBNull(dataReader("ChequePaidTo"))) Then
                x_deletedtransaction.ChequePaidTo = CType(dataReader("ChequePaidTo"), String)
            End If

            If (Not IsDBNull(dataReader("OrgElementId"))) Then
                x_deletedtransaction.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If

            If (Not IsDBNull(dataReader("AccountHeadId"))) Then
                x_deletedtransaction.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
            End If

            If (Not IsDBNull(dataReader("CashierId"))) Then
                x_deletedtransaction.CashierId = CType(dataReader("CashierId"), Integer)
            End If

            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                x_deletedtransaction.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                x_deletedtransaction.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If

            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                x_deletedtransaction.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If

            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                x_deletedtransaction.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If

            If (Not IsDBNull(dataReader("slipnumber"))) Then
                x_deletedtransaction.slipnumber = CType(dataReader("slipnumber"), Integer)
            End If

            ' The model is added only after all 25 columns, including the key, have been copied
            ' from the current row.
            objList.Add(x_deletedtransaction)
        End While

        ' The caller gets every row in the order the reader returned them. No ORDER BY is issued,
        ' so that order is whatever the database chose.
        Return objList
    End Function

#End Region

#Region "For Custom Code"
#End Region

    ''' <summary>
    ''' Converts a DataTable into models by reflection. Every public property of the model type
    ''' needs a column with the same name in the table.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_DeletedTransaction)
        ' An empty table returns Nothing here, unlike Retrieve, which returns an empty list.
        ' Callers must check for Nothing before using Count.
        If (dt.Rows.Count = 0) Then
            Return Nothing
        Else
            Dim objList As New List(Of Pelravia.Bank.Model.x_DeletedTransaction)
            Dim dr As DataRow
            Dim i As Integer
            Dim obj As New Pelravia.Bank.Model.x_DeletedTransaction
            ' The property list is read once from a throwaway instance and reused for every row,
            ' so the reflection lookup is not repeated per row.
            Dim arrPi As System.Reflection.PropertyInfo() = obj.GetType.GetProperties()
            For i = 0 To dt.Rows.Count - 1 Step 1
                dr = dt.Rows(i)
                obj = New Pelravia.Bank.Model.x_DeletedTransaction
                ' Properties are filled by name. A property with no matching column makes the row
                ' indexer throw, and the whole conversion stops.
                For Each PropertyInfo As System.Reflection.PropertyInfo In arrPi
                    If dr(PropertyInfo.Name) Is DBNull.Value Then
                        ' Nothing is stored for DBNull, which clears a nullable or reference
                        ' property on the new model.
                        PropertyInfo.SetValue(obj, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so the column's runtime
                        ' type must fit the property. An Int32 cell fits an Integer or Integer?
                        ' property, but a value of a different type makes SetValue throw.
                        PropertyInfo.SetValue(obj, dr(PropertyInfo.Name), Nothing)
                    End If
                Next
                objList.Add(obj)
            Next
            obj = Nothing
            arrPi = Nothing
            Return objList
        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns mirror the model's public properties and fills one row per
    ''' list item. This is the reverse direction of ToListOfObjects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_deletedtransactionList As List(Of Pelravia.Bank.Model.x_DeletedTransaction)) As DataTable
        ' An empty list returns Nothing instead of an empty table, and a Nothing list throws when
        ' Count is read.
        If (x_deletedtransactionList.Count = 0) Then
            Return Nothing
        Else
            ' The columns are taken from the runtime type of the first element. Every other
            ' element is then read through the same PropertyInfo objects.
            Dim arrPi As System.Reflection.PropertyInfo() = x_deletedtransactionList(0).GetType.GetProperties()
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim i As Integer = 0
            While (i < arrPi.Length)
                Dim PropertyInfo As System.Reflection.PropertyInfo = arrPi(i)
                If (PropertyInfo.PropertyType.IsGenericType) Then
                    ' DataColumn does not accept Nullable types, so the inner type is taken from
                    ' the type name. For example, "System.Nullable`1[System.Int32]" becomes
                    ' "[System.Int32]" from the bracket onward, then "System.Int32" once the
                    ' brackets are removed. Type.GetType resolves that name without throwing and
                    ' ignoring case.
                    dt.Columns.Add(New DataColumn(PropertyInfo.Name, Type.GetType(PropertyInfo.PropertyType.ToString.Substring(PropertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties such as String use their own type directly as the
                    ' column type.
                    dt.Columns.Add(New DataColumn(PropertyInfo.Name, PropertyInfo.PropertyType))
                End If
                i = (i + 1)
            End While
            i = 0
            While (i < x_deletedtransactionList.Count)
                Dim obj As Pelravia.Bank.Model.x_DeletedTransaction = x_deletedtransactionList(i)
                dr = dt.NewRow
                Dim k As Integer = 0
                While (k < arrPi.Length)
                    Dim PropertyInfo As System.Reflection.PropertyInfo = arrPi(k)
                    ' A Nothing property, such as an unset nullable or a Nothing string, becomes
                    ' DBNull, because a DataRow cell cannot hold Nothing.
                    If (PropertyInfo.GetValue(obj, Nothing) Is Nothing) Then
                        dr(PropertyInfo.Name) = DBNull.Value
                    Else
                        ' A nullable that has a value comes back from GetValue boxed as its inner
                        ' type, so it fits the unwrapped column type set up above.
                        dr(PropertyInfo.Name) = PropertyInfo.GetValue(obj, Nothing)
                    End If
                    k = (k + 1)
                End While
                ' Each row is added after all its cells are filled, so the table keeps the list's
                ' order: list index 0 is row 0.
                dt.Rows.Add(dr)
                i = (i + 1)
            End While
            dr = Nothing
            arrPi = Nothing
            Return dt
        End If
    End Function

End Class

End Namespace
